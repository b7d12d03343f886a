' Collects health-check flag figures for one prefecture, a range of years and optionally one
' insurer, and appends one formatted record per matching summary row to the array JISYFDW. A main
' query over JISY08F11A picks the DIV 46 summary rows. For each of those rows, a second query on
' the same table fetches the six DIV 47 to 52 rows with the same year, prefecture and insurer as
' one joined row. Those values are regrouped through strBufArray and JISYFDW, turned into
' space-padded IDs and 13-character signed figures, and stored under the next OUTCNT index. Any
' failure is rethrown with the method name in front.
Imports TALBETRA.CmnMod
Imports TALBETRA.Enums
Imports Microsoft.AspNet.Identity
Imports Microsoft.AspNet.Identity.Owin
Imports Microsoft.Ajax.Utilities
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.IO.Compression


Imports Microsoft.Reporting.WebForms
Imports System.Web.UI.Page
Imports System.Web.UI
Imports System.Web

Partial Public Class FPDCLASSjH30

    '''********************************************************************************
    ''' <summary>健診フラグ用データCSV出力処理(海)</summary>
    ''' <returns>TRUE:OK , FALSE:NG</returns>
    ''' <remarks></remarks>
    '''********************************************************************************
    Public Function DJOY07015F10(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        '健診データ情報テーブル
        '1. 無し

        Dim R_READER As OdbcDataReader = Nothing
        ' Declared outside the loop so that one variable holds each row's sub-query reader in
        ' turn, and so the Finally block can dispose whichever reader is still open when the
        ' method ends or fails.
        Dim Rno_READER As OdbcDataReader = Nothing

        ' Main query text, built once before the Try and run once.
        Dim strSQL As String = ""
        ' Sub-query text, rebuilt from empty for every main-query row.
        Dim strSQLno As String = ""

        ' Selects the key columns and the nine value columns of each summary row. The WHERE clause
        ' is appended after this block, in one of two forms depending on whether an insurer number
        ' was passed.
        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        ' J0001 is handled as text and padded to 10 below, while J0011 to J0015 and J0017 to J0019
        ' are the eight figures. J0016 is not read anywhere in this method.
        strSQL = strSQL & ", tb1.J0001 As tb1_J0001"
        strSQL = strSQL & ", tb1.J0011 As tb1_J0011"
        strSQL = strSQL & ", tb1.J0012 As tb1_J0012"
        strSQL = strSQL & ", tb1.J0013 As tb1_J0013"
        strSQL = strSQL & ", tb1.J0014 As tb1_J0014"
        strSQL = strSQL & ", tb1.J0015 As tb1_J0015"
        ' J0017 is the one figure that is multiplied by 100000 when formatted, in the summary row
        ' and in each of the six sets.
        strSQL = strSQL & ", tb1.J0017 As tb1_J0017"
        strSQL = strSQL & ", tb1.J0018 As tb1_J0018"
        strSQL = strSQL & ", tb1.J0019 As tb1_J0019"
        strSQL = strSQL & ", tb1.NENDO  As tb1_NENDO "
        strSQL = strSQL & ", tb1.TCD  As tb1_TCD "
        strSQL = strSQL & ", tb1.HCD  As tb1_HCD "
        ' The same table holds the DIV 46 summary rows read here and the DIV 47 to 52 rows that
        ' the sub-query reads for each of them.
        strSQL = strSQL & " from JISY08F11A As tb1 "

        ' An empty insurer number selects every insurer of the prefecture; otherwise only that one
        ' is selected. Val turns the input into a number, giving 0 for text that does not start
        ' with digits, so TCD and HCD reach the SQL as numeric literals.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds become quoted string literals with single quotes doubled. Both
            ' branches keep only DIV 46 rows whose insurer is in 保険者マスタ, whose J_FPD in 報告マスタ is
            ' 1, and whose HCD is not 901 to 914. An explicitly passed HCD in that range therefore
            ' returns no rows.
            strSQL = strSQL & " where " _
                    & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " _
                    & " and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " _
                    & " and   tb1.DIV=46" _
                    & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                    & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                    & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Uses the same filter as the branch above plus an HCD equality, so only that
            ' insurer's DIV 46 rows within the year range come back.
            strSQL = strSQL & " where " _
                    & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " _
                    & " and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "  " _
                    & " and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & "  " _
                    & " and   tb1.DIV=46" _
                    & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                    & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                    & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' False is never returned: any error is rethrown from the Catch, and otherwise the
        ' function ends with True.
        DJOY07015F10 = False

        ' Both queries and all formatting run inside this block. A failure at any row stops the
        ' loop, and records already added stay in JISYFDW and are still counted in OUTCNT. A
        ' failure part-way through a record leaves that record partly filled before the exception
        ' is rethrown below.
        Try

            'R_READER練
            R_READER = dbj.ExecuteSql2(strSQL)

            ' With no matching rows nothing is appended, and the function still returns True.
            If R_READER.HasRows = True Then     ' があれば次の処理へ

                ' Read returns True while a row is available, so the body runs once per main-query
                ' row and the loop stops after the last row.
                Do Until R_READER.Read <> True

                    ' The year is read as a Date here and turned back into a literal below, so the
                    ' sub-query selects the same year.
                    Dim ctgNendo As Date = R_READER("tb1_NENDO")       '年度

                    ' Cleared first, because the text is built by appending and would otherwise
                    ' still carry the previous row's query.
                    strSQLno = ""
                    ' The t1 columns come back as t1_J0001 to t1_J0019 and are read into
                    ' strBufArray 0 to 8. Each later alias follows the same nine-column order, so
                    ' the alias prefix alone decides which block of nine a value lands in.
                    strSQLno = strSQLno & "SELECT t1.J0001 As t1_J0001,"
                    strSQLno = strSQLno & "t1.J0011 As t1_J0011,"
                    strSQLno = strSQLno & "t1.J0012 As t1_J0012,"
                    strSQLno = strSQLno & "t1.J0013 As t1_J0013,"
                    strSQLno = strSQLno & "t1.J0014 As t1_J0014,"
                    strSQLno = strSQLno & "t1.J0015 As t1_J0015,"
                    strSQLno = strSQLno & "t1.J0017 As t1_J0017,"
                    strSQLno = strSQLno & "t1.J0018 As t1_J0018,"
                    strSQLno = strSQLno & "t1.J0019 As t1_J0019,"
                    ' t2 columns, read into strBufArray 9 to 17.
                    strSQLno = strSQLno & "t2.J0001 As t2_J0001,"
                    strSQLno = strSQLno & "t2.J0011 As t2_J0011,"
                    strSQLno = strSQLno & "t2.J0012 As t2_J0012,"
                    strSQLno = strSQLno & "t2.J0013 As t2_J0013,"
                    strSQLno = strSQLno & "t2.J0014 As t2_J0014,"
                    strSQLno = strSQLno & "t2.J0015 As t2_J0015,"
                    strSQLno = strSQLno & "t2.J0017 As t2_J0017,"
                    strSQLno = strSQLno & "t2.J0018 As t2_J0018,"
                    strSQLno = strSQLno & "t2.J0019 As t2_J0019,"
                    ' t3 columns, read into strBufArray 18 to 26.
                    strSQLno = strSQLno & "t3.J0001 As t3_J0001,"
                    strSQLno = strSQLno & "t3.J0011 As t3_J0011,"
                    strSQLno = strSQLno & "t3.J0012 As t3_J0012,"
                    strSQLno = strSQLno & "t3.J0013 As t3_J0013,"
                    strSQLno = strSQLno & "t3.J0014 As t3_J0014,"
                    strSQLno = strSQLno & "t3.J0015 As t3_J0015,"
                    strSQLno = strSQLno & "t3.J0017 As t3_J0017,"
                    strSQLno = strSQLno & "t3.J0018 As t3_J0018,"
                    strSQLno = strSQLno & "t3.J0019 As t3_J0019,"
                    ' t4 columns, read into strBufArray 27 to 35.
                    strSQLno = strSQLno & "t4.J0001 As t4_J0001,"
                    strSQLno = strSQLno & "t4.J0011 As t4_J0011,"
                    strSQLno = strSQLno & "t4.J0012 As t4_J0012,"
                    strSQLno = strSQLno & "t4.J0013 As t4_J0013,"
                    strSQLno = strSQLno & "t4.J0014 As t4_J0014,"
                    strSQLno = strSQLno & "t4.J0015 As t4_J0015,"
                    strSQLno = strSQLno & "t4.J0017 As t4_J0017,"
                    strSQLno = strSQLno & "t4.J0018 As t4_J0018,"
                    strSQLno = strSQLno & "t4.J0019 As t4_J0019,"
                    ' t5 columns, read into strBufArray 36 to 44.
                    strSQLno = strSQLno & "t5.J0001 As t5_J0001,"
                    strSQLno = strSQLno & "t5.J0011 As t5_J0011,"
                    strSQLno = strSQLno & "t5.J0012 As t5_J0012,"
                    strSQLno = strSQLno & "t5.J0013 As t5_J0013,"
                    strSQLno = strSQLno & "t5.J0014 As t5_J0014,"
                    strSQLno = strSQLno & "t5.J0015 As t5_J0015,"
                    strSQLno = strSQLno & "t5.J0017 As t5_J0017,"
                    strSQLno = strSQLno & "t5.J0018 As t5_J0018,"
                    strSQLno = strSQLno & "t5.J0019 As t5_J0019,"
                    ' t6 columns, read into strBufArray 45 to 53.
                    strSQLno = strSQLno & "t6.J0001 As t6_J0001,"
                    strSQLno = strSQLno & "t6.J0011 As t6_J0011,"
                    strSQLno = strSQLno & "t6.J0012 As t6_J0012,"
                    strSQLno = strSQLno & "t6.J0013 As t6_J0013,"
                    strSQLno = strSQLno & "t6.J0014 As t6_J0014,"
                    strSQLno = strSQLno & "t6.J0015 As t6_J0015,"
                    strSQLno = strSQLno & "t6.J0017 As t6_J0017,"
                    strSQLno = strSQLno & "t6.J0018 As t6_J0018,"
                    ' The last column has no trailing comma because the FROM clause follows
                    ' directly.
                    strSQLno = strSQLno & "t6.J0019 As t6_J0019"
                    ' The six aliases are inner-joined on NENDO, TCD and HCD, so a row comes back
                    ' only when all six DIV rows for that year and insurer exist. If any one of
                    ' them is missing, nothing is read and every strBufArray entry keeps its start
                    ' value.
                    strSQLno = strSQLno & " FROM JISY08F11A As t1,"
                    ' Every alias names the same table. Which row each alias stands for is set
                    ' only by the DIV conditions further down.
                    strSQLno = strSQLno & "JISY08F11A As t2,"
                    strSQLno = strSQLno & "JISY08F11A As t3,"
                    strSQLno = strSQLno & "JISY08F11A As t4,"
                    strSQLno = strSQLno & "JISY08F11A As t5,"
                    strSQLno = strSQLno & "JISY08F11A As t6"
                    ' Each of t2 to t6 is tied to t1 by the same three key columns, so every
                    ' result row combines rows that share one year, prefecture and insurer.
                    strSQLno = strSQLno & " WHERE t1.NENDO = t2.NENDO"
                    strSQLno = strSQLno & " AND t1.TCD   = t2.TCD"
                    strSQLno = strSQLno & " AND t1.HCD   = t2.HCD"

                    strSQLno = strSQLno & " AND t1.NENDO = t3.NENDO"
                    strSQLno = strSQLno & " AND t1.TCD   = t3.TCD"
                    strSQLno = strSQLno & " AND t1.HCD   = t3.HCD"

                    strSQLno = strSQLno & " AND t1.NENDO = t4.NENDO"
                    strSQLno = strSQLno & " AND t1.TCD   = t4.TCD"
                    strSQLno = strSQLno & " AND t1.HCD   = t4.HCD"

                    strSQLno = strSQLno & " AND t1.NENDO = t5.NENDO"
                    strSQLno = strSQLno & " AND t1.TCD   = t5.TCD"
                    strSQLno = strSQLno & " AND t1.HCD   = t5.HCD"

                    ' This is the last of the five key joins. With t1 fixed to one year,
                    ' prefecture and insurer below, all six aliases share that key.
                    strSQLno = strSQLno & " AND t1.NENDO = t6.NENDO"
                    strSQLno = strSQLno & " AND t1.TCD   = t6.TCD"
                    strSQLno = strSQLno & " AND t1.HCD   = t6.HCD"

                    ' In a .NET custom format "/" stands for the current culture's date separator,
                    ' so the literal text depends on the culture the server runs under.
                    strSQLno = strSQLno & " AND  t1.NENDO='" & ctgNendo.ToString("yyyy/MM/dd") & "'"
                    ' TCD and HCD come from the current main-query row, tying the sub-query to the
                    ' same prefecture and insurer.
                    strSQLno = strSQLno & " AND t1.TCD=" & R_READER("tb1_TCD")
                    ' The reader values are appended as they are, without quotes, matching the
                    ' unquoted numeric form used for TCD and HCD in the main query's WHERE clause.
                    strSQLno = strSQLno & " AND t1.HCD=" & R_READER("tb1_HCD")
                    ' The SQL evaluates 01+46 to 47, so t1 to t6 take DIV 47 to 52, the six
                    ' sub-figure sets beside the DIV 46 summary row read by the main query.
                    strSQLno = strSQLno & " AND t1.DIV=01+46"
                    ' In the same way t2 to t6 take DIV 48, 49, 50, 51 and 52, matching the order
                    ' in which their columns fill strBufArray.
                    strSQLno = strSQLno & " AND t2.DIV=02+46"
                    strSQLno = strSQLno & " AND t3.DIV=03+46"
                    strSQLno = strSQLno & " AND t4.DIV=04+46"
                    strSQLno = strSQLno & " AND t5.DIV=05+46"
                    strSQLno = strSQLno & " AND t6.DIV=06+46"

                    'Rno_READER練
                    If Rno_READER IsNot Nothing Then Rno_READER.Dispose()
                    ' Runs once per main-query row while R_READER stays open on its current row.
                    ' The previous sub-reader is disposed just above, so at most one sub-reader is
                    ' open at a time and the last one is released in Finally.
                    Rno_READER = dbj.ExecuteSql2(strSQLno)

                    ' Set k (t1 = 0 … t6 = 5) occupies indexes 9*k to 9*k+8, in the select order
                    ' J0001, J0011, J0012, J0013, J0014, J0015, J0017, J0018, J0019. Example:
                    ' t3_J0013 lands at 9*2+3 = 21. Entries keep their start values ("0" for the
                    ' amounts) when the sub-query returns no row or the field is null.
                    Dim strBufArray(54) As String
                    ' The positions set to "0" are those of J0011 to J0015, J0018 and J0019 in
                    ' each set. The J0001 positions (0, 9, 18, 27, 36, 45) and the J0017 positions
                    ' (6, 15, 24, 33, 42, 51) are not in the list and start as Nothing.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        strBufArray(k) = "0"
                    Next

                    ' HasRows is checked before Read, so a key without a complete six-row set
                    ' leaves every entry at its start value instead of reading from an empty
                    ' result.
                    If Rno_READER.HasRows = True Then

                        ' Only the first row is used; any further rows are ignored.
                        Rno_READER.Read()

                        ' A null field leaves its entry at its start value instead of failing here.
                        If IsDBNull(Rno_READER("t1_J0001")) = False Then strBufArray(0) = Rno_READER("t1_J0001")
                        ' Assigning a field to a String entry stores its text form. The figures
                        ' are parsed back to Decimal further down, so that text has to be numeric
                        ' under the culture the server runs with.
                        If IsDBNull(Rno_READER("t1_J0011")) = False Then strBufArray(1) = Rno_READER("t1_J0011")
                        If IsDBNull(Rno_READER("t1_J0012")) = False Then strBufArray(2) = Rno_READER("t1_J0012")
                        If IsDBNull(Rno_READER("t1_J0013")) = False Then strBufArray(3) = Rno_READER("t1_J0013")
                        If IsDBNull(Rno_READER("t1_J0014")) = False Then strBufArray(4) = Rno_READER("t1_J0014")
                        If IsDBNull(Rno_READER("t1_J0015")) = False Then strBufArray(5) = Rno_READER("t1_J0015")
                        If IsDBNull(Rno_READER("t1_J0017")) = False Then strBufArray(6) = Rno_READER("t1_J0017")
                        If IsDBNull(Rno_READER("t1_J0018")) = False Then strBufArray(7) = Rno_READER("t1_J0018")
                        If IsDBNull(Rno_READER("t1_J0019")) = False Then strBufArray(8) = Rno_READER("t1_J0019")

                        ' Set k = 1 (t2) starts at 9*1 = 9.
                        If IsDBNull(Rno_READER("t2_J0001")) = False Then strBufArray(9) = Rno_READER("t2_J0001")
                        If IsDBNull(Rno_READER("t2_J0011")) = False Then strBufArray(10) = Rno_READER("t2_J0011")
                        If IsDBNull(Rno_READER("t2_J0012")) = False Then strBufArray(11) = Rno_READER("t2_J0012")
                        If IsDBNull(Rno_READER("t2_J0013")) = False Then strBufArray(12) = Rno_READER("t2_J0013")
                        If IsDBNull(Rno_READER("t2_J0014")) = False Then strBufArray(13) = Rno_READER("t2_J0014")
                        If IsDBNull(Rno_READER("t2_J0015")) = False Then strBufArray(14) = Rno_READER("t2_J0015")
                        If IsDBNull(Rno_READER("t2_J0017")) = False Then strBufArray(15) = Rno_READER("t2_J0017")
                        If IsDBNull(Rno_READER("t2_J0018")) = False Then strBufArray(16) = Rno_READER("t2_J0018")
                        If IsDBNull(Rno_READER("t2_J0019")) = False Then strBufArray(17) = Rno_READER("t2_J0019")

                        ' Set k = 2 (t3) starts at 9*2 = 18.
                        If IsDBNull(Rno_READER("t3_J0001")) = False Then strBufArray(18) = Rno_READER("t3_J0001")
                        If IsDBNull(Rno_READER("t3_J0011")) = False Then strBufArray(19) = Rno_READER("t3_J0011")
                        If IsDBNull(Rno_READER("t3_J0012")) = False Then strBufArray(20) = Rno_READER("t3_J0012")
                        If IsDBNull(Rno_READER("t3_J0013")) = False Then strBufArray(21) = Rno_READER("t3_J0013")
                        If IsDBNull(Rno_READER("t3_J0014")) = False Then strBufArray(22) = Rno_READER("t3_J0014")
                        If IsDBNull(Rno_READER("t3_J0015")) = False Then strBufArray(23) = Rno_READER("t3_J0015")
                        If IsDBNull(Rno_READER("t3_J0017")) = False Then strBufArray(24) = Rno_READER("t3_J0017")
                        If IsDBNull(Rno_READER("t3_J0018")) = False Then strBufArray(25) = Rno_READER("t3_J0018")
                        If IsDBNull(Rno_READER("t3_J0019")) = False Then strBufArray(26) = Rno_READER("t3_J0019")

                        ' Set k = 3 (t4) starts at 27.
                        If IsDBNull(Rno_READER("t4_J0001")) = False Then strBufArray(27) = Rno_READER("t4_J0001")
                        If IsDBNull(Rno_READER("t4_J0011")) = False Then strBufArray(28) = Rno_READER("t4_J0011")
                        If IsDBNull(Rno_READER("t4_J0012")) = False Then strBufArray(29) = Rno_READER("t4_J0012")
                        If IsDBNull(Rno_READER("t4_J0013")) = False Then strBufArray(30) = Rno_READER("t4_J0013")
                        If IsDBNull(Rno_READER("t4_J0014")) = False Then strBufArray(31) = Rno_READER("t4_J0014")
                        If IsDBNull(Rno_READER("t4_J0015")) = False Then strBufArray(32) = Rno_READER("t4_J0015")
                        If IsDBNull(Rno_READER("t4_J0017")) = False Then strBufArray(33) = Rno_READER("t4_J0017")
                        If IsDBNull(Rno_READER("t4_J0018")) = False Then strBufArray(34) = Rno_READER("t4_J0018")
                        If IsDBNull(Rno_READER("t4_J0019")) = False Then strBufArray(35) = Rno_READER("t4_J0019")

                        ' Set k = 4 (t5) starts at 36.
                        If IsDBNull(Rno_READER("t5_J0001")) = False Then strBufArray(36) = Rno_READER("t5_J0001")
                        If IsDBNull(Rno_READER("t5_J0011")) = False Then strBufArray(37) = Rno_READER("t5_J0011")
                        If IsDBNull(Rno_READER("t5_J0012")) = False Then strBufArray(38) = Rno_READER("t5_J0012")
                        If IsDBNull(Rno_READER("t5_J0013")) = False Then strBufArray(39) = Rno_READER("t5_J0013")
                        If IsDBNull(Rno_READER("t5_J0014")) = False Then strBufArray(40) = Rno_READER("t5_J0014")
                        If IsDBNull(Rno_READER("t5_J0015")) = False Then strBufArray(41) = Rno_READER("t5_J0015")
                        If IsDBNull(Rno_READER("t5_J0017")) = False Then strBufArray(42) = Rno_READER("t5_J0017")
                        If IsDBNull(Rno_READER("t5_J0018")) = False Then strBufArray(43) = Rno_READER("t5_J0018")
                        If IsDBNull(Rno_READER("t5_J0019")) = False Then strBufArray(44) = Rno_READER("t5_J0019")

                        ' Set k = 5 (t6) starts at 45 and ends at 53, the last filled position.
                        If IsDBNull(Rno_READER("t6_J0001")) = False Then strBufArray(45) = Rno_READER("t6_J0001")
                        If IsDBNull(Rno_READER("t6_J0011")) = False Then strBufArray(46) = Rno_READER("t6_J0011")
                        If IsDBNull(Rno_READER("t6_J0012")) = False Then strBufArray(47) = Rno_READER("t6_J0012")
                        If IsDBNull(Rno_READER("t6_J0013")) = False Then strBufArray(48) = Rno_READER("t6_J0013")
                        If IsDBNull(Rno_READER("t6_J0014")) = False Then strBufArray(49) = Rno_READER("t6_J0014")
                        If IsDBNull(Rno_READER("t6_J0015")) = False Then strBufArray(50) = Rno_READER("t6_J0015")
                        If IsDBNull(Rno_READER("t6_J0017")) = False Then strBufArray(51) = Rno_READER("t6_J0017")
                        If IsDBNull(Rno_READER("t6_J0018")) = False Then strBufArray(52) = Rno_READER("t6_J0018")
                        If IsDBNull(Rno_READER("t6_J0019")) = False Then strBufArray(53) = Rno_READER("t6_J0019")

                    End If

                    ' JSDAT regroups strBufArray by column instead of by set: JSDAT(6*c + k) =
                    ' strBufArray(9*k + c), with c the column position (J0001 = 0 … J0019 = 8) and
                    ' k the set (t1 = 0 … t6 = 5). Example: JSDAT(13) has c = 2 and k = 1, so it
                    ' takes strBufArray(11), the J0012 of t2. Index 54 of either array is never
                    ' filled.
                    Dim JSDAT(54) As String

                    ' Column c = 0 (J0001) of sets t1 to t6 goes to JSDAT 0 to 5. These six become
                    ' the padded IDs in slots 48 to 53.
                    JSDAT(0) = strBufArray(0)
                    JSDAT(1) = strBufArray(9)
                    JSDAT(2) = strBufArray(18)
                    JSDAT(3) = strBufArray(27)
                    JSDAT(4) = strBufArray(36)
                    JSDAT(5) = strBufArray(45)

                    ' Column c = 1 (J0011) goes to JSDAT 6 to 11, taken from strBufArray 1, 10,
                    ' 19, 28, 37 and 46.
                    JSDAT(6) = strBufArray(1)
                    JSDAT(7) = strBufArray(10)
                    JSDAT(8) = strBufArray(19)
                    JSDAT(9) = strBufArray(28)
                    JSDAT(10) = strBufArray(37)
                    JSDAT(11) = strBufArray(46)

                    ' Column c = 2 (J0012) goes to JSDAT 12 to 17.
                    JSDAT(12) = strBufArray(2)
                    JSDAT(13) = strBufArray(11)
                    JSDAT(14) = strBufArray(20)
                    JSDAT(15) = strBufArray(29)
                    JSDAT(16) = strBufArray(38)
                    JSDAT(17) = strBufArray(47)

                    ' Column c = 3 (J0013) goes to JSDAT 18 to 23. For example, JSDAT(20) takes
                    ' strBufArray(9*2+3) = strBufArray(21).
                    JSDAT(18) = strBufArray(3)
                    JSDAT(19) = strBufArray(12)
                    JSDAT(20) = strBufArray(21)
                    JSDAT(21) = strBufArray(30)
                    JSDAT(22) = strBufArray(39)
                    JSDAT(23) = strBufArray(48)

                    ' Column c = 4 (J0014) goes to JSDAT 24 to 29.
                    JSDAT(24) = strBufArray(4)
                    JSDAT(25) = strBufArray(13)
                    JSDAT(26) = strBufArray(22)
                    JSDAT(27) = strBufArray(31)
                    JSDAT(28) = strBufArray(40)
                    JSDAT(29) = strBufArray(49)

                    ' Column c = 5 (J0015) goes to JSDAT 30 to 35.
                    JSDAT(30) = strBufArray(5)
                    JSDAT(31) = strBufArray(14)
                    JSDAT(32) = strBufArray(23)
                    JSDAT(33) = strBufArray(32)
                    JSDAT(34) = strBufArray(41)
                    JSDAT(35) = strBufArray(50)

                    ' Column c = 6 (J0017) goes to JSDAT 36 to 41. These six are the values
                    ' multiplied by 100000 when formatted.
                    JSDAT(36) = strBufArray(6)
                    JSDAT(37) = strBufArray(15)
                    JSDAT(38) = strBufArray(24)
                    JSDAT(39) = strBufArray(33)
                    JSDAT(40) = strBufArray(42)
                    JSDAT(41) = strBufArray(51)

                    ' Column c = 7 (J0018) goes to JSDAT 42 to 47.
                    JSDAT(42) = strBufArray(7)
                    JSDAT(43) = strBufArray(16)
                    JSDAT(44) = strBufArray(25)
                    JSDAT(45) = strBufArray(34)
                    JSDAT(46) = strBufArray(43)
                    JSDAT(47) = strBufArray(52)

                    ' Column c = 8 (J0019) goes to JSDAT 48 to 53, ending with strBufArray(53).
                    JSDAT(48) = strBufArray(8)
                    JSDAT(49) = strBufArray(17)
                    JSDAT(50) = strBufArray(26)
                    JSDAT(51) = strBufArray(35)
                    JSDAT(52) = strBufArray(44)
                    JSDAT(53) = strBufArray(53)

                    ' One record is added per main-query row even when the sub-query returned
                    ' nothing. In that case its sub-figure slots come from the start values of
                    ' strBufArray. If OUTCNT starts at 0, the first record goes to index 1 and
                    ' index 0 stays empty.
                    OUTCNT += 1
                    ' ReDim Preserve may only resize the last dimension, so records grow along the
                    ' second index while the first stays 0 To 200. OUTCNT is raised first, so this
                    ' record sits at index OUTCNT after the increment. Slots not assigned below (7
                    ' to 46, 54 to 76, 133 to 200) stay Nothing for this record.
                    ReDim Preserve JISYFDW(0 To 200, 0 To OUTCNT)

                    ' Only the last two digits of the year are kept.
                    JISYFDW(0, OUTCNT) = (DateTime.Parse(R_READER("tb1_NENDO"))).ToString("yy")                             '西暦年度
                    ' Example: TCD 7 gives "07", and HCD 5 gives "005". Longer numbers are not
                    ' cut.
                    JISYFDW(1, OUTCNT) = (Val(R_READER("tb1_TCD"))).ToString("00")                                          '都道府県番号
                    ' HCD passes through Val first, so a stored value with leading spaces or
                    ' leading zeros still formats to the same three digits. For example, Val("12")
                    ' gives 12, written "012".
                    JISYFDW(2, OUTCNT) = (Val(R_READER("tb1_HCD"))).ToString("000")                                         '保険者番号

                    ' The same constant is written into every record this method produces.
                    JISYFDW(3, OUTCNT) = "10"                        '区分

                    ' This is the run date as yyMMdd, not the data year, so the same data exported
                    ' on different days gives different records.
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")

                    ' Looks up the insurer's DIV by HCD and TCD. Format "0" gives a
                    ' single character only for 0 to 9; larger values widen the field.
                    JISYFDW(5, OUTCNT) = (Val(Refer2("保険者マスタ", "DIV", "HCD=" & R_READER("tb1_HCD") & " and TCD=" & R_READER("tb1_TCD")))).ToString("0")

                    ' Slot 6 is a fixed block of 84 spaces in every record.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)

                    ' Pads with spaces up to 10 as counted by LenB. A value already 10 or longer
                    ' passes through unchanged and is never cut.
                    JISYFDW(47, OUTCNT) = If(LenB(R_READER("tb1_J0001")) < 10, R_READER("tb1_J0001") & New String(" ", 10 - LenB(R_READER("tb1_J0001"))), R_READER("tb1_J0001"))    '被保険者番号

                    ' Each figure becomes 13 characters: "0" for zero or positive, "-" for
                    ' negative, then the absolute value padded to 12 digits. Example: 345 gives
                    ' "0000000000345", and -12 gives "-000000000012". The format rounds away any
                    ' fraction and does not cut values longer than 12 digits, which widen the
                    ' field.
                    JISYFDW(77, OUTCNT) = If(R_READER("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(R_READER("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(R_READER("tb1_J0011"))).ToString("000000000000"))             '総検診数
                    ' Slot 78 takes J0012 in the slot 77 pattern. The sign test compares the field
                    ' itself with 0, while the digits come from Decimal.Parse of the field's text
                    ' under the current culture.
                    JISYFDW(78, OUTCNT) = If(R_READER("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(R_READER("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(R_READER("tb1_J0012"))).ToString("000000000000"))             '　　 うち血圧検診数
                    JISYFDW(79, OUTCNT) = If(R_READER("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(R_READER("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(R_READER("tb1_J0013"))).ToString("000000000000"))             '　　　検診有所見数
                    JISYFDW(80, OUTCNT) = If(R_READER("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(R_READER("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(R_READER("tb1_J0014"))).ToString("000000000000"))             '　　　　　うち服薬中者の人数
                    ' J0015 in slot 81 is the last plain count before the scaled value in slot 82.
                    JISYFDW(81, OUTCNT) = If(R_READER("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(R_READER("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(R_READER("tb1_J0015"))).ToString("000000000000"))             '　　　　　　　うち服薬中で年度内の健診結果が未把握の人の数
                    ' The ratio is multiplied by 100000 before formatting, keeping five decimals
                    ' as an implied fraction. Example: 0.12345 becomes 12345, written
                    ' "0000000012345". Any further decimals are rounded off by the format.
                    JISYFDW(82, OUTCNT) = If(R_READER("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(R_READER("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(R_READER("tb1_J0017") * 100000)).ToString("000000000000"))             '　　　医療受診勧奨値(割合)
                    ' After the scaled value in slot 82, slots 83 and 84 use the plain format
                    ' again, with no multiplication.
                    JISYFDW(83, OUTCNT) = If(R_READER("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(R_READER("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(R_READER("tb1_J0018"))).ToString("000000000000"))             '　　　　　　　うち対象者数
                    JISYFDW(84, OUTCNT) = If(R_READER("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(R_READER("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(R_READER("tb1_J0019"))).ToString("000000000000"))             '　　　　　　　　　うち悪化なし者の数

                    ' Each set k from t1 to t6 writes its J0001 into slot 48+k and its eight
                    ' figures into slots 85+8k to 92+8k, in the same order as slots 77 to 84 of
                    ' the summary row. Example: t4 (k = 3) goes to slot 51 and slots 109 to 116.
                    JISYFDW(48, OUTCNT) = If(LenB(JSDAT(0)) < 10, JSDAT(0) & New String(" ", 10 - LenB(JSDAT(0))), JSDAT(0))    '被保険者番号

                    ' A null sub-figure or a missing six-row set leaves JSDAT(6) at "0", written as
                    ' zero.
                    JISYFDW(85, OUTCNT) = If(JSDAT(6) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(6))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(6))).ToString("000000000000"))
                    ' Slots 85 to 92 hold t1's eight figures, read from JSDAT at 6*c + 0. This
                    ' slot, 86, takes JSDAT(12), which is t1's J0012.
                    JISYFDW(86, OUTCNT) = If(JSDAT(12) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(12))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(12))).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(JSDAT(18) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(18))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(18))).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(JSDAT(24) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(24))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(24))).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(JSDAT(30) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(30))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(30))).ToString("000000000000"))
                    ' t1's J0017 is multiplied by 100000 exactly as in slot 82. The product is
                    ' formed before parsing, so JSDAT(36) is converted to a number, multiplied,
                    ' and its text is parsed back as a Decimal.
                    JISYFDW(90, OUTCNT) = If(JSDAT(36) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(36) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(36) * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(JSDAT(42) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(42))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(42))).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(JSDAT(48) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(48))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(48))).ToString("000000000000"))
                    ' t2's J0001 from JSDAT(1) is padded like slot 48. It is followed by t2's
                    ' figures in slots 93 to 100, read from JSDAT at 6*c + 1.
                    JISYFDW(49, OUTCNT) = If(LenB(JSDAT(1)) < 10, JSDAT(1) & New String(" ", 10 - LenB(JSDAT(1))), JSDAT(1))    '被保険者番号

                    ' For example, t2's J0011 is JSDAT(6*1 + 1) = JSDAT(7).
                    JISYFDW(93, OUTCNT) = If(JSDAT(7) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(7))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(7))).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(JSDAT(13) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(13))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(13))).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(JSDAT(19) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(19))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(19))).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(JSDAT(25) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(25))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(25))).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(JSDAT(31) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(31))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(31))).ToString("000000000000"))
                    ' t2's J0017 in slot 98 is also multiplied by 100000.
                    JISYFDW(98, OUTCNT) = If(JSDAT(37) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(37) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(37) * 100000)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(JSDAT(43) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(43))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(43))).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(JSDAT(49) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(49))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(49))).ToString("000000000000"))
                    ' For t3 (k = 2), the ID goes in slot 50 from JSDAT(2), and the figures go in
                    ' slots 101 to 108.
                    JISYFDW(50, OUTCNT) = If(LenB(JSDAT(2)) < 10, JSDAT(2) & New String(" ", 10 - LenB(JSDAT(2))), JSDAT(2))    '被保険者番号

                    JISYFDW(101, OUTCNT) = If(JSDAT(8) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(8))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(8))).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(JSDAT(14) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(14))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(14))).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(JSDAT(20) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(20))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(20))).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(JSDAT(26) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(26))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(26))).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(JSDAT(32) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(32))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(32))).ToString("000000000000"))
                    ' t3's J0017 comes from JSDAT(6*6 + 2) = JSDAT(38).
                    JISYFDW(106, OUTCNT) = If(JSDAT(38) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(38) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(38) * 100000)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(JSDAT(44) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(44))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(44))).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(JSDAT(50) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(50))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(50))).ToString("000000000000"))
                    ' For t4 (k = 3), the ID goes in slot 51 from JSDAT(3), and the figures go in
                    ' slots 109 to 116.
                    JISYFDW(51, OUTCNT) = If(LenB(JSDAT(3)) < 10, JSDAT(3) & New String(" ", 10 - LenB(JSDAT(3))), JSDAT(3))    '被保険者番号

                    JISYFDW(109, OUTCNT) = If(JSDAT(9) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(9))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(9))).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(JSDAT(15) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(15))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(15))).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(JSDAT(21) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(21))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(21))).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(JSDAT(27) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(27))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(27))).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(JSDAT(33) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(33))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(33))).ToString("000000000000"))
                    ' t4's J0017 comes from JSDAT(39) and is multiplied like the others.
                    JISYFDW(114, OUTCNT) = If(JSDAT(39) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(39) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(39) * 100000)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(JSDAT(45) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(45))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(45))).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(JSDAT(51) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(51))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(51))).ToString("000000000000"))
                    ' For t5 (k = 4), the ID goes in slot 52 from JSDAT(4), and the figures go in
                    ' slots 117 to 124.
                    JISYFDW(52, OUTCNT) = If(LenB(JSDAT(4)) < 10, JSDAT(4) & New String(" ", 10 - LenB(JSDAT(4))), JSDAT(4))    '被保険者番号

                    JISYFDW(117, OUTCNT) = If(JSDAT(10) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(10))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(10))).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(JSDAT(16) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(16))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(16))).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(JSDAT(22) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(22))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(22))).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(JSDAT(28) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(28))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(28))).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(JSDAT(34) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(34))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(34))).ToString("000000000000"))
                    ' t5's J0017 comes from JSDAT(40).
                    JISYFDW(122, OUTCNT) = If(JSDAT(40) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(40) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(40) * 100000)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(JSDAT(46) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(46))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(46))).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(JSDAT(52) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(52))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(52))).ToString("000000000000"))
                    ' For t6 (k = 5), the ID goes in slot 53 from JSDAT(5), and the figures go in
                    ' slots 125 to 132.
                    JISYFDW(53, OUTCNT) = If(LenB(JSDAT(5)) < 10, JSDAT(5) & New String(" ", 10 - LenB(JSDAT(5))), JSDAT(5))    '被保険者番号

                    JISYFDW(125, OUTCNT) = If(JSDAT(11) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(11))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(11))).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(JSDAT(17) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(17))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(17))).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(JSDAT(23) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(23))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(23))).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(JSDAT(29) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(29))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(29))).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(JSDAT(35) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(35))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(35))).ToString("000000000000"))
                    ' t6's J0017 comes from JSDAT(41), the last of the six multiplied slots.
                    JISYFDW(130, OUTCNT) = If(JSDAT(41) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(41) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(41) * 100000)).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(JSDAT(47) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(47))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(47))).ToString("000000000000"))
                    ' Slot 132 takes JSDAT(53), which is strBufArray(53), t6's J0019, and is the
                    ' final value written for the record.
                    JISYFDW(132, OUTCNT) = If(JSDAT(53) >= 0, "0" & Math.Abs(Decimal.Parse(JSDAT(53))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JSDAT(53))).ToString("000000000000"))

                    '年度数分
                Loop
            End If

        Catch oExcept As Exception
            ' Prefixes the method name to the message and keeps the original exception as
            ' InnerException.
            Throw New Exception("DJOY07015F10 " & oExcept.Message, oExcept)
        Finally
            ' Runs after success and after the rethrow alike. The sub-reader is released before
            ' the main reader whose row it was built from.
            If Rno_READER IsNot Nothing Then Rno_READER.Dispose()
            If R_READER IsNot Nothing Then
                R_READER.Dispose()
            End If
        End Try

        ' This is also reached when no row matched, so True does not mean any record was added.
        DJOY07015F10 = True

    End Function

End Class
