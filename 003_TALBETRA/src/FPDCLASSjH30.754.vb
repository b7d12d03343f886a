' Builds one fixed-width output record per totals row (DIV=1) of JISY09F31 for a range of years, a
' prefecture and either one insurer or all of them. For each totals row it runs two follow-up
' queries: one joins that row's six breakdown rows (DIV 2 to 7) of the same table, and one reads
' J0151 from JISY09F32. The values are formatted into text fields and stored in one column of the
' shared two-dimensional array JISYFDW. OUTCNT holds the index of the last column written, and
' callers read both after the call returns. Each call discards the records of the previous call.
' IsAsciiDigitCode checks the codes before they are put into the SQL text.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' 【様式】償還払 療養費　支出額参照　検索罫線無 Ｈ30
    ''' </summary>
    ''' <param name="g開始年度"></param>
    ''' <param name="g終了年度"></param>
    ''' <param name="gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ">1-47</param>
    ''' <param name="gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ">001-</param>
    ''' <returns></returns>
    ''' <remarks>償還払い療養費　支出額参照画面　検索SQL</remarks>
    Public Function DJOY08031F01(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The outer reader stays open for the whole loop, while each row runs its two follow-up
        ' queries through dsFPDdata2.
        Dim dsFPDdata As OdbcDataReader = Nothing
        Dim dsFPDdata2 As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        ' strSQL2 is reused for both per-row queries and is cleared before each one is built, so
        ' no text carries over from an earlier row.
        Dim strSQL2 As String = ""

        ' OUTCNT is the index of the last filled record. Starting it at -1 makes the first record
        ' index 0, and it stays -1 when nothing matches. The ReDim drops the records of any
        ' earlier call, so each call replaces the results rather than appending to them. Records
        ' grow along the second dimension because ReDim Preserve can resize only the last
        ' dimension. The first dimension, 0 to 200, holds the field slots.
        OUTCNT = -1
        ReDim JISYFDW(200, 0)

        ' The prefecture code is required and must contain ASCII digits only, because it is put
        ' into the SQL without quotes as a numeric literal. An empty string, "１３" or "-1" throws
        ' ArgumentException before any query runs.
        If Not IsAsciiDigitCode(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) Then
            Throw New ArgumentException("DJOY08031F01 gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ", "gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ")
        End If
        ' An empty insurer code is allowed and means every insurer in the prefecture. Any other
        ' value must pass the same digit check, since it is also put into the SQL without quotes.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <> "" AndAlso Not IsAsciiDigitCode(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) Then
            Throw New ArgumentException("DJOY08031F01 gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ", "gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ")
        End If

        ' Only totals rows (DIV=1) are selected. Both branches also require the insurer to exist
        ' in 保険者マスタ for the same prefecture, require 報告マスタ.J_FPD to be 1 for that pair, and
        ' exclude insurer codes 901 to 914. The year bounds are quoted with any single quote
        ' doubled, so an apostrophe stays inside the literal. BETWEEN includes both bounds.
        strSQL = "Select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ", tb1.TCD As tb1_TCD"
        strSQL += ", tb1.HCD As tb1_HCD"
        strSQL += ", tb1.NENDO  As tb1_NENDO "
        strSQL += ", tb1.TCD  As tb1_TCD "
        strSQL += ", tb1.J0001 As tb1_J0001"
        strSQL += ", tb1.J0011 As tb1_J0011"
        strSQL += ", tb1.J0012 As tb1_J0012"
        strSQL += ", tb1.J0013 As tb1_J0013"
        strSQL += ", tb1.J0014 As tb1_J0014"
        strSQL += ", tb1.J0015 As tb1_J0015"
        strSQL += ", tb1.J0016 As tb1_J0016"
        strSQL += ", tb1.J0017 As tb1_J0017"
        strSQL += ", tb1.J0018 As tb1_J0018"
        strSQL += ", tb1.J0019 As tb1_J0019"
        strSQL += ", tb1.HCD  As tb1_HCD "
        strSQL += " from JISY09F31 As tb1 "
        ' With no insurer code the filter covers every insurer of the prefecture. The Else branch
        ' only adds tb1.HCD equal to the given code and is otherwise the same.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strSQL += " where " & _
                      " tb1.NENDO between " & "'" & Replace(g開始年度, "'", "''") & "'" & " and " & "'" & Replace(g終了年度, "'", "''") & "'" & _
                      "   and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & _
                      "  and   tb1.DIV=1 " & _
                      "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                      " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
                      " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' " & _
                      "and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' " & _
                      "and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' " & _
                      "and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            strSQL += " where " & _
                      " tb1.NENDO between " & "'" & Replace(g開始年度, "'", "''") & "'" & " and " & "'" & Replace(g終了年度, "'", "''") & "'" & _
                      "   and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & _
                      "   and   tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & _
                      "   and   tb1.DIV=1 " & _
                      "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                      " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
                      " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' " & _
                      "and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' " & _
                      "and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' " & _
                      "and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        ' The result becomes True only after the loop and the Finally block complete. Any failure
        ' leaves through the rethrow in the Catch, so a normal return always yields True and a
        ' failed call ends in an exception, never in False.
        DJOY08031F01 = False

        Try
            ' dbj.ExecuteSql2 returns an OdbcDataReader, which this method disposes in the Finally
            ' block.
            dsFPDdata = dbj.ExecuteSql2(strSQL)

            ' Each totals row produces exactly one output record. The follow-up lookups only fill
            ' in breakdown values, and missing breakdown data does not by itself skip the record.
            If dsFPDdata.HasRows() Then
                Do While dsFPDdata.Read()
                    ' The year column is read as a Date and written back as yyyy/MM/dd, so both
                    ' follow-up queries match the same NENDO as the totals row. TCD and HCD come
                    ' from the current row and are inserted without quotes.
                    Dim u年度 As Date = dsFPDdata("tb1_NENDO")
                    strSQL2 = ""
                    ' Six aliases of the same table are joined on NENDO, TCD and HCD, so one
                    ' result row carries all six breakdown rows side by side. Each alias supplies
                    ' J0001 and J0011 to J0019 under a prefix from t1_ to t6_.
                    strSQL2 += "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    strSQL2 += " FROM JISY09F31 As t1,JISY09F31 As t2,JISY09F31 As t3,JISY09F31 As t4,JISY09F31 As t5,JISY09F31 As t6"
                    strSQL2 += " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND " & _
                             " t1.NENDO='" & u年度.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & dsFPDdata("tb1_TCD") & " AND t1.HCD=" & dsFPDdata("tb1_HCD")
                    ' 01+1 through 06+1 evaluate to DIV 2 through 7, so aliases t1..t6 hold six
                    ' breakdown rows, while the DIV=1 row from the outer query supplies the
                    ' totals. All six are inner-joined, so an insurer missing any one of DIV 2–7
                    ' for that year gives no row, and every vr entry keeps its start value.
                    strSQL2 += " AND t1.DIV=01+1 AND t2.DIV=02+1 AND t3.DIV=03+1 AND t4.DIV=04+1 AND t5.DIV=05+1 AND t6.DIV=06+1"
                    ' The previous inner reader is disposed before the variable is reassigned, so
                    ' only one inner reader is held at a time. The last one is disposed in the
                    ' Finally block.
                    If dsFPDdata2 IsNot Nothing Then dsFPDdata2.Dispose()
                    dsFPDdata2 = dbj.ExecuteSql2(strSQL2)
                    ' vr holds the breakdown values alias by alias. For alias tk, J0001 goes to
                    ' index 10*(k-1), and J0011 to J0019 go to 10*(k-1)+1 through 10*(k-1)+9. For
                    ' example, t3_J0015 lands in vr(25). Index 60 is never written.
                    Dim vr(60) As String
                    ' The preset list skips every index ending in 0 or 7, which are the J0001 and
                    ' J0017 slots of each alias. Those 12 entries stay Nothing when the joined row
                    ' or the value is absent, while the other 48 start at "0".
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        vr(k) = "0"
                    Next
                    ' Only the first joined row is read. A NULL column leaves the preset value of
                    ' its slot in place.
                    If dsFPDdata2.HasRows() AndAlso dsFPDdata2.Read() Then
                        ' The column names in the trailing comments label each slot. Each reader
                        ' value is stored into the String array through the implicit conversion
                        ' that Option Strict Off allows.
                        If Not IsDBNull(dsFPDdata2("t1_J0001")) Then vr(0) = dsFPDdata2("t1_J0001") '療養費
                        If Not IsDBNull(dsFPDdata2("t1_J0011")) Then vr(1) = dsFPDdata2("t1_J0011") '往療料
                        If Not IsDBNull(dsFPDdata2("t1_J0012")) Then vr(2) = dsFPDdata2("t1_J0012") '施術報酬　金額
                        If Not IsDBNull(dsFPDdata2("t1_J0013")) Then vr(3) = dsFPDdata2("t1_J0013") '施術報酬　延件数　金額
                        If Not IsDBNull(dsFPDdata2("t1_J0014")) Then vr(4) = dsFPDdata2("t1_J0014") '施術報酬　延日数　金額
                        If Not IsDBNull(dsFPDdata2("t1_J0015")) Then vr(5) = dsFPDdata2("t1_J0015") '施術報酬　施術日数　金額
                        If Not IsDBNull(dsFPDdata2("t1_J0016")) Then vr(6) = dsFPDdata2("t1_J0016") '施術報酬　支払額　金額
                        If Not IsDBNull(dsFPDdata2("t1_J0017")) Then vr(7) = dsFPDdata2("t1_J0017") '施術報酬　負担金額　金額
                        If Not IsDBNull(dsFPDdata2("t1_J0018")) Then vr(8) = dsFPDdata2("t1_J0018") '施術報酬　決定額　金額
                        If Not IsDBNull(dsFPDdata2("t1_J0019")) Then vr(9) = dsFPDdata2("t1_J0019") '施術報酬　保険者負担額　金額
                        If Not IsDBNull(dsFPDdata2("t2_J0001")) Then vr(10) = dsFPDdata2("t2_J0001") '療養費
                        If Not IsDBNull(dsFPDdata2("t2_J0011")) Then vr(11) = dsFPDdata2("t2_J0011") '往療料
                        If Not IsDBNull(dsFPDdata2("t2_J0012")) Then vr(12) = dsFPDdata2("t2_J0012") '施術報酬　金額
                        If Not IsDBNull(dsFPDdata2("t2_J0013")) Then vr(13) = dsFPDdata2("t2_J0013") '施術報酬　延件数　金額
                        If Not IsDBNull(dsFPDdata2("t2_J0014")) Then vr(14) = dsFPDdata2("t2_J0014") '施術報酬　延日数　金額
                        If Not IsDBNull(dsFPDdata2("t2_J0015")) Then vr(15) = dsFPDdata2("t2_J0015") '施術報酬　施術日数　金額
                        If Not IsDBNull(dsFPDdata2("t2_J0016")) Then vr(16) = dsFPDdata2("t2_J0016") '施術報酬　支払額　金額
                        If Not IsDBNull(dsFPDdata2("t2_J0017")) Then vr(17) = dsFPDdata2("t2_J0017") '施術報酬　負担金額　金額
                        If Not IsDBNull(dsFPDdata2("t2_J0018")) Then vr(18) = dsFPDdata2("t2_J0018") '施術報酬　決定額　金額
                        If Not IsDBNull(dsFPDdata2("t2_J0019")) Then vr(19) = dsFPDdata2("t2_J0019") '施術報酬　保険者負担額　金額
                        If Not IsDBNull(dsFPDdata2("t3_J0001")) Then vr(20) = dsFPDdata2("t3_J0001") '療養費
                        If Not IsDBNull(dsFPDdata2("t3_J0011")) Then vr(21) = dsFPDdata2("t3_J0011") '往療料
                        If Not IsDBNull(dsFPDdata2("t3_J0012")) Then vr(22) = dsFPDdata2("t3_J0012") '施術報酬　金額
                        If Not IsDBNull(dsFPDdata2("t3_J0013")) Then vr(23) = dsFPDdata2("t3_J0013") '施術報酬　延件数　金額
                        If Not IsDBNull(dsFPDdata2("t3_J0014")) Then vr(24) = dsFPDdata2("t3_J0014") '施術報酬　延日数　金額
                        If Not IsDBNull(dsFPDdata2("t3_J0015")) Then vr(25) = dsFPDdata2("t3_J0015") '施術報酬　施術日数　金額
                        If Not IsDBNull(dsFPDdata2("t3_J0016")) Then vr(26) = dsFPDdata2("t3_J0016") '施術報酬　支払額　金額
                        If Not IsDBNull(dsFPDdata2("t3_J0017")) Then vr(27) = dsFPDdata2("t3_J0017") '施術報酬　負担金額　金額
                        If Not IsDBNull(dsFPDdata2("t3_J0018")) Then vr(28) = dsFPDdata2("t3_J0018") '施術報酬　決定額　金額
                        If Not IsDBNull(dsFPDdata2("t3_J0019")) Then vr(29) = dsFPDdata2("t3_J0019") '施術報酬　保険者負担額　金額
                        If Not IsDBNull(dsFPDdata2("t4_J0001")) Then vr(30) = dsFPDdata2("t4_J0001") '療養費
                        If Not IsDBNull(dsFPDdata2("t4_J0011")) Then vr(31) = dsFPDdata2("t4_J0011") '往療料
                        If Not IsDBNull(dsFPDdata2("t4_J0012")) Then vr(32) = dsFPDdata2("t4_J0012") '施術報酬　金額
                        If Not IsDBNull(dsFPDdata2("t4_J0013")) Then vr(33) = dsFPDdata2("t4_J0013") '施術報酬　延件数　金額
                        If Not IsDBNull(dsFPDdata2("t4_J0014")) Then vr(34) = dsFPDdata2("t4_J0014") '施術報酬　延日数　金額
                        If Not IsDBNull(dsFPDdata2("t4_J0015")) Then vr(35) = dsFPDdata2("t4_J0015") '施術報酬　施術日数　金額
                        If Not IsDBNull(dsFPDdata2("t4_J0016")) Then vr(36) = dsFPDdata2("t4_J0016") '施術報酬　支払額　金額
                        If Not IsDBNull(dsFPDdata2("t4_J0017")) Then vr(37) = dsFPDdata2("t4_J0017") '施術報酬　負担金額　金額
                        If Not IsDBNull(dsFPDdata2("t4_J0018")) Then vr(38) = dsFPDdata2("t4_J0018") '施術報酬　決定額　金額
                        If Not IsDBNull(dsFPDdata2("t4_J0019")) Then vr(39) = dsFPDdata2("t4_J0019") '施術報酬　保険者負担額　金額
                        If Not IsDBNull(dsFPDdata2("t5_J0001")) Then vr(40) = dsFPDdata2("t5_J0001") '療養費
                        If Not IsDBNull(dsFPDdata2("t5_J0011")) Then vr(41) = dsFPDdata2("t5_J0011") '往療料
                        If Not IsDBNull(dsFPDdata2("t5_J0012")) Then vr(42) = dsFPDdata2("t5_J0012") '施術報酬　金額
                        If Not IsDBNull(dsFPDdata2("t5_J0013")) Then vr(43) = dsFPDdata2("t5_J0013") '施術報酬　延件数　金額
                        If Not IsDBNull(dsFPDdata2("t5_J0014")) Then vr(44) = dsFPDdata2("t5_J0014") '施術報酬　延日数　金額
                        If Not IsDBNull(dsFPDdata2("t5_J0015")) Then vr(45) = dsFPDdata2("t5_J0015") '施術報酬　施術日数　金額
                        If Not IsDBNull(dsFPDdata2("t5_J0016")) Then vr(46) = dsFPDdata2("t5_J0016") '施術報酬　支払額　金額
                        If Not IsDBNull(dsFPDdata2("t5_J0017")) Then vr(47) = dsFPDdata2("t5_J0017") '施術報酬　負担金額　金額
                        If Not IsDBNull(dsFPDdata2("t5_J0018")) Then vr(48) = dsFPDdata2("t5_J0018") '施術報酬　決定額　金額
                        If Not IsDBNull(dsFPDdata2("t5_J0019")) Then vr(49) = dsFPDdata2("t5_J0019") '施術報酬　保険者負担額　金額
                        If Not IsDBNull(dsFPDdata2("t6_J0001")) Then vr(50) = dsFPDdata2("t6_J0001") '療養費
                        If Not IsDBNull(dsFPDdata2("t6_J0011")) Then vr(51) = dsFPDdata2("t6_J0011") '往療料
                        If Not IsDBNull(dsFPDdata2("t6_J0012")) Then vr(52) = dsFPDdata2("t6_J0012") '施術報酬　金額
                        If Not IsDBNull(dsFPDdata2("t6_J0013")) Then vr(53) = dsFPDdata2("t6_J0013") '施術報酬　延件数　金額
                        If Not IsDBNull(dsFPDdata2("t6_J0014")) Then vr(54) = dsFPDdata2("t6_J0014") '施術報酬　延日数　金額
                        If Not IsDBNull(dsFPDdata2("t6_J0015")) Then vr(55) = dsFPDdata2("t6_J0015") '施術報酬　施術日数　金額
                        If Not IsDBNull(dsFPDdata2("t6_J0016")) Then vr(56) = dsFPDdata2("t6_J0016") '施術報酬　支払額　金額
                        If Not IsDBNull(dsFPDdata2("t6_J0017")) Then vr(57) = dsFPDdata2("t6_J0017") '施術報酬　負担金額　金額
                        If Not IsDBNull(dsFPDdata2("t6_J0018")) Then vr(58) = dsFPDdata2("t6_J0018") '施術報酬　決定額　金額
                        If Not IsDBNull(dsFPDdata2("t6_J0019")) Then vr(59) = dsFPDdata2("t6_J0019") '施術報酬　保険者負担額　金額
                    End If

                    ' JISY09F32 supplies J0151 for the same year, prefecture and insurer as the
                    ' totals row. The NENDO literal is built in the same yyyy/MM/dd form as in the
                    ' join query.
                    strSQL2 = ""
                    strSQL2 += "SELECT t1.J0151 As t1_J0151"
                    strSQL2 += " FROM JISY09F32 As t1"
                    strSQL2 += " WHERE  t1.NENDO='" & u年度.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & dsFPDdata("tb1_TCD") & " AND t1.HCD=" & dsFPDdata("tb1_HCD")
                    If dsFPDdata2 IsNot Nothing Then dsFPDdata2.Dispose()
                    dsFPDdata2 = dbj.ExecuteSql2(strSQL2)
                    Dim vd(1) As String
                    ' HasRows is checked before Read, so an empty result skips the assignment, and
                    ' vd(0) stays Nothing when there is no row or the value is NULL.
                    If dsFPDdata2.HasRows() AndAlso dsFPDdata2.Read() Then
                        If Not IsDBNull(dsFPDdata2("t1_J0151")) Then vd(0) = dsFPDdata2("t1_J0151") '総計　延件数　総数
                    End If

                    ' vd(1) is never filled, and only vd(0) feeds record field 140.
                    Dim vd1 As String = vd(0)

                    ' The v variables rearrange vr column by column. For column c (0 for J0001, 1
                    ' to 9 for J0011 to J0019) and alias k (1 to 6), v(6c+k) = vr(10(k-1)+c). For
                    ' example, v26 has c=4 and k=2, so it is vr(14), which is t2_J0014. The output
                    ' below then goes alias by alias: alias k writes its J0001 text to field 47+k
                    ' and its nine amounts to fields 86+9(k-1) through 94+9(k-1). So DIV 4 (k=3)
                    ' fills field 50 and fields 104 to 112.
                    Dim v1 As String = vr(0)
                    Dim v2 As String = vr(10)
                    Dim v3 As String = vr(20)
                    Dim v4 As String = vr(30)
                    Dim v5 As String = vr(40)
                    Dim v6 As String = vr(50)
                    Dim v7 As String = vr(1)
                    Dim v8 As String = vr(11)
                    Dim v9 As String = vr(21)
                    Dim v10 As String = vr(31)
                    Dim v11 As String = vr(41)
                    Dim v12 As String = vr(51)
                    Dim v13 As String = vr(2)
                    Dim v14 As String = vr(12)
                    Dim v15 As String = vr(22)
                    Dim v16 As String = vr(32)
                    Dim v17 As String = vr(42)
                    Dim v18 As String = vr(52)
                    Dim v19 As String = vr(3)
                    Dim v20 As String = vr(13)
                    Dim v21 As String = vr(23)
                    Dim v22 As String = vr(33)
                    Dim v23 As String = vr(43)
                    Dim v24 As String = vr(53)
                    Dim v25 As String = vr(4)
                    Dim v26 As String = vr(14)
                    Dim v27 As String = vr(24)
                    Dim v28 As String = vr(34)
                    Dim v29 As String = vr(44)
                    Dim v30 As String = vr(54)
                    Dim v31 As String = vr(5)
                    Dim v32 As String = vr(15)
                    Dim v33 As String = vr(25)
                    Dim v34 As String = vr(35)
                    Dim v35 As String = vr(45)
                    Dim v36 As String = vr(55)
                    Dim v37 As String = vr(6)
                    Dim v38 As String = vr(16)
                    Dim v39 As String = vr(26)
                    Dim v40 As String = vr(36)
                    Dim v41 As String = vr(46)
                    Dim v42 As String = vr(56)
                    Dim v43 As String = vr(7)
                    Dim v44 As String = vr(17)
                    Dim v45 As String = vr(27)
                    Dim v46 As String = vr(37)
                    Dim v47 As String = vr(47)
                    Dim v48 As String = vr(57)
                    Dim v49 As String = vr(8)
                    Dim v50 As String = vr(18)
                    Dim v51 As String = vr(28)
                    Dim v52 As String = vr(38)
                    Dim v53 As String = vr(48)
                    Dim v54 As String = vr(58)
                    Dim v55 As String = vr(9)
                    Dim v56 As String = vr(19)
                    Dim v57 As String = vr(29)
                    Dim v58 As String = vr(39)
                    Dim v59 As String = vr(49)
                    Dim v60 As String = vr(59)


                    '出力
                    '************************************
                    OUTCNT += 1
                    '************************************
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Fields 0 to 6 form the record header. They hold the two-digit year of NENDO,
                    ' the prefecture code padded to 2 digits, the insurer code padded to 3, the
                    ' constant "01", today's date as yyMMdd, the master lookup value, and filler.
                    ' Val reads leading numeric text, so a code of 7 becomes "07" in field 1 and
                    ' 12 becomes "012" in field 2. Field 4 comes from the machine clock, so the
                    ' same data run on another day gives a different record.
                    JISYFDW(0, OUTCNT) = Date.Parse(dsFPDdata("tb1_NENDO")).ToString("yy") '和暦年度()
                    JISYFDW(1, OUTCNT) = Val(dsFPDdata("tb1_TCD")).ToString("00") '都道府県コード（２桁）
                    JISYFDW(2, OUTCNT) = Val(dsFPDdata("tb1_HCD")).ToString("000") '保険者番号（３桁）
                    JISYFDW(3, OUTCNT) = "01" '表1
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd") '作成年月日（和暦年月日６桁）
                    ' The lookup is keyed on HCD and TCD. Val turns non-numeric text into 0, and "0"
                    ' gives at least one digit with no padding.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dsFPDdata("tb1_HCD") & " and TCD=" & dsFPDdata("tb1_TCD"))).ToString("0") '番号利用情報（１０桁）　（マイナンバー以外）
                    ' Field 6 is exactly 84 spaces. Fields 7 to 46, 54 to 76 and 141 to 200 are
                    ' never written and stay Nothing in every record.
                    JISYFDW(6, OUTCNT) = Space(84)    'ダミー領域

                    ' Field 140 scales vd1 by 100000000 before formatting. For example, "12.3456"
                    ' becomes 1234560000 and is written as "0001234560000".
                    JISYFDW(140, OUTCNT) = If(vd1 >= 0, "0" & Math.Abs(Decimal.Parse(vd1 * 100000000.0)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vd1 * 100000000.0)).ToString("000000000000"))
                    '金額　療養費　総数（１２桁）
                    JISYFDW(47, OUTCNT) = If(LenB(dsFPDdata("tb1_J0001")) < 10, (dsFPDdata("tb1_J0001") & Space(10 - LenB(dsFPDdata("tb1_J0001")))), (dsFPDdata("tb1_J0001"))) 'ダミー問題
                    ' Every amount field uses the same 13-character layout: a sign character, "0"
                    ' for zero or positive and "-" for negative, followed by the absolute value
                    ' padded to 12 digits. For example, -1234 becomes "-000000001234" and 0
                    ' becomes "0000000000000". The format has no decimal places, so a fraction is
                    ' rounded off rather than written. A value with more than 12 integer digits is
                    ' written in full, which makes the field longer.
                    JISYFDW(77, OUTCNT) = If(dsFPDdata("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(dsFPDdata("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dsFPDdata("tb1_J0011"))).ToString("000000000000")) '金額　往療料　総数（１２桁）
                    ' J0017, both in these totals and in every alias block below, is multiplied by
                    ' 100000 before formatting. For example, 1.5 becomes 150000, written
                    ' "0000000150000". The other amounts from J0011 to J0019 are written unscaled.
                    ' J0001 fields instead get the text padding, with spaces added up to 10 as
                    ' measured by LenB. Longer values pass through without truncation.
                    JISYFDW(78, OUTCNT) = If(dsFPDdata("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(dsFPDdata("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dsFPDdata("tb1_J0012"))).ToString("000000000000"))
                    '金額　施術報酬　総数　金額　合計（１２桁
                    JISYFDW(79, OUTCNT) = If(dsFPDdata("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(dsFPDdata("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dsFPDdata("tb1_J0013"))).ToString("000000000000"))
                    '金額　施術報酬　総数　延件数（１２桁）
                    JISYFDW(80, OUTCNT) = If(dsFPDdata("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(dsFPDdata("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dsFPDdata("tb1_J0014"))).ToString("000000000000"))
                    '金額　施術報酬　総数　延日数（１２桁）
                    JISYFDW(81, OUTCNT) = If(dsFPDdata("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(dsFPDdata("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dsFPDdata("tb1_J0015"))).ToString("000000000000"))
                    '金額　施術報酬　総数　施術日数（１２桁）
                    JISYFDW(82, OUTCNT) = If(dsFPDdata("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(dsFPDdata("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dsFPDdata("tb1_J0016"))).ToString("000000000000"))
                    '金額　施術報酬　総数　支払額（１２桁）
                    JISYFDW(83, OUTCNT) = If(dsFPDdata("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(dsFPDdata("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dsFPDdata("tb1_J0017") * 100000)).ToString("000000000000"))
                    '金額　施術報酬　総数　負担金額（１２桁）
                    JISYFDW(84, OUTCNT) = If(dsFPDdata("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(dsFPDdata("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dsFPDdata("tb1_J0018"))).ToString("000000000000"))
                    '金額　施術報酬　総数　決定額（１２桁）
                    JISYFDW(85, OUTCNT) = If(dsFPDdata("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(dsFPDdata("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dsFPDdata("tb1_J0019"))).ToString("000000000000"))
                    '金額　施術報酬　総数　保険者負担額（１２桁）

                    JISYFDW(48, OUTCNT) = If(LenB(v1) < 10, (v1 & Space(10 - LenB(v1))), (v1))
                    '（２）通常　金額　療養費（１２桁）
                    JISYFDW(86, OUTCNT) = If(v7 >= 0, "0" & Math.Abs(Decimal.Parse(v7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v7)).ToString("000000000000"))
                    '金額　往療料（１２桁）
                    JISYFDW(87, OUTCNT) = If(v13 >= 0, "0" & Math.Abs(Decimal.Parse(v13)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v13)).ToString("000000000000"))
                    '金額　施術報酬　金額　合計（１２桁）
                    JISYFDW(88, OUTCNT) = If(v19 >= 0, "0" & Math.Abs(Decimal.Parse(v19)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v19)).ToString("000000000000"))
                    '金額　施術報酬　延件数（１２桁）
                    JISYFDW(89, OUTCNT) = If(v25 >= 0, "0" & Math.Abs(Decimal.Parse(v25)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v25)).ToString("000000000000"))
                    '金額　施術報酬　延日数（１２桁）
                    JISYFDW(90, OUTCNT) = If(v31 >= 0, "0" & Math.Abs(Decimal.Parse(v31)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v31)).ToString("000000000000"))
                    '金額　施術報酬　施術日数（１２桁）
                    JISYFDW(91, OUTCNT) = If(v37 >= 0, "0" & Math.Abs(Decimal.Parse(v37)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v37)).ToString("000000000000"))
                    '金額　施術報酬　支払額（１２桁）
                    JISYFDW(92, OUTCNT) = If(v43 >= 0, "0" & Math.Abs(Decimal.Parse(v43 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v43 * 100000)).ToString("000000000000"))
                    '金額　施術報酬　負担金額（１２桁）
                    JISYFDW(93, OUTCNT) = If(v49 >= 0, "0" & Math.Abs(Decimal.Parse(v49)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v49)).ToString("000000000000"))
                    '金額　施術報酬　決定額（１２桁）
                    JISYFDW(94, OUTCNT) = If(v55 >= 0, "0" & Math.Abs(Decimal.Parse(v55)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v55)).ToString("000000000000"))
                    '金額　施術報酬　保険者負担額（１２桁）

                    JISYFDW(49, OUTCNT) = If(LenB(v2) < 10, (v2 & Space(10 - LenB(v2))), (v2))
                    '（２）通常以外　金額　療養費（１２桁）
                    JISYFDW(95, OUTCNT) = If(v8 >= 0, "0" & Math.Abs(Decimal.Parse(v8)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v8)).ToString("000000000000"))
                    '金額　往療料（１２桁）
                    JISYFDW(96, OUTCNT) = If(v14 >= 0, "0" & Math.Abs(Decimal.Parse(v14)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v14)).ToString("000000000000"))
                    '金額　施術報酬　金額　合計（１２桁）
                    JISYFDW(97, OUTCNT) = If(v20 >= 0, "0" & Math.Abs(Decimal.Parse(v20)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v20)).ToString("000000000000"))
                    '金額　施術報酬　延件数（１２桁）
                    JISYFDW(98, OUTCNT) = If(v26 >= 0, "0" & Math.Abs(Decimal.Parse(v26)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v26)).ToString("000000000000"))
                    '金額　施術報酬　延日数（１２桁）
                    JISYFDW(99, OUTCNT) = If(v32 >= 0, "0" & Math.Abs(Decimal.Parse(v32)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v32)).ToString("000000000000"))
                    '金額　施術報酬　施術日数（１２桁）
                    JISYFDW(100, OUTCNT) = If(v38 >= 0, "0" & Math.Abs(Decimal.Parse(v38)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v38)).ToString("000000000000"))
                    '金額　施術報酬　支払額（１２桁）
                    JISYFDW(101, OUTCNT) = If(v44 >= 0, "0" & Math.Abs(Decimal.Parse(v44 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v44 * 100000)).ToString("000000000000"))
                    '金額　施術報酬　負担金額（１２桁）
                    JISYFDW(102, OUTCNT) = If(v50 >= 0, "0" & Math.Abs(Decimal.Parse(v50)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v50)).ToString("000000000000"))
                    '金額　施術報酬　決定額（１２桁）
                    JISYFDW(103, OUTCNT) = If(v56 >= 0, "0" & Math.Abs(Decimal.Parse(v56)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v56)).ToString("000000000000"))
                    '金額　施術報酬　保険者負担額（１２桁）

                    JISYFDW(50, OUTCNT) = If(LenB(v3) < 10, (v3 & Space(10 - LenB(v3))), (v3))
                    '（２）通常以外　金額　療養費（１２桁）
                    JISYFDW(104, OUTCNT) = If(v9 >= 0, "0" & Math.Abs(Decimal.Parse(v9)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v9)).ToString("000000000000"))
                    '金額　往療料（１２桁）
                    JISYFDW(105, OUTCNT) = If(v15 >= 0, "0" & Math.Abs(Decimal.Parse(v15)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v15)).ToString("000000000000"))
                    '金額　施術報酬　金額　合計（１２桁）
                    JISYFDW(106, OUTCNT) = If(v21 >= 0, "0" & Math.Abs(Decimal.Parse(v21)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v21)).ToString("000000000000"))
                    '金額　施術報酬　延件数（１２桁）
                    JISYFDW(107, OUTCNT) = If(v27 >= 0, "0" & Math.Abs(Decimal.Parse(v27)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v27)).ToString("000000000000"))
                    '金額　施術報酬　延日数（１２桁）
                    JISYFDW(108, OUTCNT) = If(v33 >= 0, "0" & Math.Abs(Decimal.Parse(v33)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v33)).ToString("000000000000"))
                    '金額　施術報酬　施術日数（１２桁）
                    JISYFDW(109, OUTCNT) = If(v39 >= 0, "0" & Math.Abs(Decimal.Parse(v39)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v39)).ToString("000000000000"))
                    '金額　施術報酬　支払額（１２桁）
                    JISYFDW(110, OUTCNT) = If(v45 >= 0, "0" & Math.Abs(Decimal.Parse(v45 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v45 * 100000)).ToString("000000000000"))
                    '金額　施術報酬　負担金額（１２桁）
                    JISYFDW(111, OUTCNT) = If(v51 >= 0, "0" & Math.Abs(Decimal.Parse(v51)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v51)).ToString("000000000000"))
                    '金額　施術報酬　決定額（１２桁）
                    JISYFDW(112, OUTCNT) = If(v57 >= 0, "0" & Math.Abs(Decimal.Parse(v57)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v57)).ToString("000000000000"))
                    '金額　施術報酬　保険者負担額（１２桁）

                    JISYFDW(51, OUTCNT) = If(LenB(v4) < 10, (v4 & Space(10 - LenB(v4))), (v4))
                    '（２）通常以外　金額　療養費（１２桁）
                    JISYFDW(113, OUTCNT) = If(v10 >= 0, "0" & Math.Abs(Decimal.Parse(v10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v10)).ToString("000000000000"))
                    '金額　往療料（１２桁）
                    JISYFDW(114, OUTCNT) = If(v16 >= 0, "0" & Math.Abs(Decimal.Parse(v16)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v16)).ToString("000000000000"))
                    '金額　施術報酬　金額　合計（１２桁）
                    JISYFDW(115, OUTCNT) = If(v22 >= 0, "0" & Math.Abs(Decimal.Parse(v22)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v22)).ToString("000000000000"))
                    '金額　施術報酬　延件数（１２桁）
                    JISYFDW(116, OUTCNT) = If(v28 >= 0, "0" & Math.Abs(Decimal.Parse(v28)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v28)).ToString("000000000000"))
                    '金額　施術報酬　延日数（１２桁）
                    JISYFDW(117, OUTCNT) = If(v34 >= 0, "0" & Math.Abs(Decimal.Parse(v34)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v34)).ToString("000000000000"))
                    '金額　施術報酬　施術日数（１２桁）
                    JISYFDW(118, OUTCNT) = If(v40 >= 0, "0" & Math.Abs(Decimal.Parse(v40)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v40)).ToString("000000000000"))
                    '金額　施術報酬　支払額（１２桁）
                    JISYFDW(119, OUTCNT) = If(v46 >= 0, "0" & Math.Abs(Decimal.Parse(v46 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v46 * 100000)).ToString("000000000000"))
                    '金額　施術報酬　負担金額（１２桁）
                    JISYFDW(120, OUTCNT) = If(v52 >= 0, "0" & Math.Abs(Decimal.Parse(v52)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v52)).ToString("000000000000"))
                    '金額　施術報酬　決定額（１２桁）
                    JISYFDW(121, OUTCNT) = If(v58 >= 0, "0" & Math.Abs(Decimal.Parse(v58)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v58)).ToString("000000000000"))
                    '金額　施術報酬　保険者負担額（１２桁）

                    JISYFDW(52, OUTCNT) = If(LenB(v5) < 10, (v5 & Space(10 - LenB(v5))), (v5))
                    '（２）通常以外　金額　療養費（１２桁）
                    JISYFDW(122, OUTCNT) = If(v11 >= 0, "0" & Math.Abs(Decimal.Parse(v11)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v11)).ToString("000000000000"))
                    '金額　往療料（１２桁）
                    JISYFDW(123, OUTCNT) = If(v17 >= 0, "0" & Math.Abs(Decimal.Parse(v17)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v17)).ToString("000000000000"))
                    '金額　施術報酬　金額　合計（１２桁）
                    JISYFDW(124, OUTCNT) = If(v23 >= 0, "0" & Math.Abs(Decimal.Parse(v23)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v23)).ToString("000000000000"))
                    '金額　施術報酬　延件数（１２桁）
                    JISYFDW(125, OUTCNT) = If(v29 >= 0, "0" & Math.Abs(Decimal.Parse(v29)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v29)).ToString("000000000000"))
                    '金額　施術報酬　延日数（１２桁）
                    JISYFDW(126, OUTCNT) = If(v35 >= 0, "0" & Math.Abs(Decimal.Parse(v35)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v35)).ToString("000000000000"))
                    '金額　施術報酬　施術日数（１２桁）
                    JISYFDW(127, OUTCNT) = If(v41 >= 0, "0" & Math.Abs(Decimal.Parse(v41)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v41)).ToString("000000000000"))
                    '金額　施術報酬　支払額（１２桁）
                    JISYFDW(128, OUTCNT) = If(v47 >= 0, "0" & Math.Abs(Decimal.Parse(v47 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v47 * 100000)).ToString("000000000000"))
                    '金額　施術報酬　負担金額（１２桁）
                    JISYFDW(129, OUTCNT) = If(v53 >= 0, "0" & Math.Abs(Decimal.Parse(v53)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v53)).ToString("000000000000"))
                    '金額　施術報酬　決定額（１２桁）
                    JISYFDW(130, OUTCNT) = If(v59 >= 0, "0" & Math.Abs(Decimal.Parse(v59)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v59)).ToString("000000000000"))
                    '金額　施術報酬　保険者負担額（１２桁）

                    JISYFDW(53, OUTCNT) = If(LenB(v6) < 10, (v6 & Space(10 - LenB(v6))), (v6))
                    '（２）通常以外　金額　療養費（１２桁）
                    JISYFDW(131, OUTCNT) = If(v12 >= 0, "0" & Math.Abs(Decimal.Parse(v12)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v12)).ToString("000000000000"))
                    '金額　往療料（１２桁）
                    JISYFDW(132, OUTCNT) = If(v18 >= 0, "0" & Math.Abs(Decimal.Parse(v18)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v18)).ToString("000000000000"))
                    '金額　施術報酬　金額　合計（１２桁）
                    JISYFDW(133, OUTCNT) = If(v24 >= 0, "0" & Math.Abs(Decimal.Parse(v24)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v24)).ToString("000000000000"))
                    '金額　施術報酬　延件数（１２桁）
                    JISYFDW(134, OUTCNT) = If(v30 >= 0, "0" & Math.Abs(Decimal.Parse(v30)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v30)).ToString("000000000000"))
                    '金額　施術報酬　延日数（１２桁）
                    JISYFDW(135, OUTCNT) = If(v36 >= 0, "0" & Math.Abs(Decimal.Parse(v36)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v36)).ToString("000000000000"))
                    '金額　施術報酬　施術日数（１２桁）
                    JISYFDW(136, OUTCNT) = If(v42 >= 0, "0" & Math.Abs(Decimal.Parse(v42)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v42)).ToString("000000000000"))
                    '金額　施術報酬　支払額（１２桁）
                    JISYFDW(137, OUTCNT) = If(v48 >= 0, "0" & Math.Abs(Decimal.Parse(v48 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v48 * 100000)).ToString("000000000000"))
                    '金額　施術報酬　負担金額（１２桁）
                    JISYFDW(138, OUTCNT) = If(v54 >= 0, "0" & Math.Abs(Decimal.Parse(v54)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v54)).ToString("000000000000"))
                    '金額　施術報酬　決定額（１２桁）
                    JISYFDW(139, OUTCNT) = If(v60 >= 0, "0" & Math.Abs(Decimal.Parse(v60)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v60)).ToString("000000000000"))
                    '金額　施術報酬　保険者負担額（１２桁）

                Loop
            End If
        Catch ex As Exception
            ' The new exception puts the method name in front of the message and keeps the
            ' original as InnerException. JISYFDW and OUTCNT are left as they were at the failure,
            ' including any records already written.
            Throw New Exception("DJOY08031F01 " + ex.Message, ex)
        Finally
            ' The Finally block disposes the inner reader before the outer one on every path,
            ' including after an exception.
            If dsFPDdata2 IsNot Nothing Then dsFPDdata2.Dispose()
            If dsFPDdata IsNot Nothing Then
                dsFPDdata.Dispose()
            End If
        End Try
        ' This line is reached only when no exception escaped, after the Finally block has run.
        DJOY08031F01 = True
    End Function

    ''' <summary>
    ''' Returns True only for a non-empty string in which every character is an ASCII digit.
    ''' Nothing, "", full-width digits, signs, spaces and decimal points all return False. Leading
    ''' zeros are kept, so "001" passes and keeps its three characters in the SQL.
    ''' </summary>
    Private Shared Function IsAsciiDigitCode(ByVal value As String) As Boolean
        If String.IsNullOrEmpty(value) Then Return False
        For Each c As Char In value
            ' Char comparison is by code point, so only U+0030 to U+0039 pass.
            If c < "0"c OrElse c > "9"c Then Return False
        Next
        Return True
    End Function

End Class
