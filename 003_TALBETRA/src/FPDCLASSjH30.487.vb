' Builds fixed-width export records from table JISY08F11B: one record for each DIV 38 row,
' combined with the DIV 39 to 44 rows for the same year, prefecture and insurer. A header query
' selects the DIV 38 rows by year range and prefecture, and optionally by one insurer. For each
' header row, a second query joins the table to itself six times so that the six detail rows come
' back as one result row. The detail values go into a flat array and are regrouped by column into
' the s variables. They are then written, together with the header values, as space-padded codes
' and signed 13-character numbers into a new record of JISYFDW. JISYFDW and its counter OUTCNT
' live outside the function and keep their contents between calls, so each call appends to
' whatever is already there.
Option Explicit On
Imports System.Data.Odbc
Imports System.Math
Imports System.IO                               'FILE I/O――システム
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Appends one fixed-width record to JISYFDW for each DIV=38 row found for the year range and
    ''' prefecture, or for one insurer when gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is given. Every failure is rethrown, so
    ''' whenever the function returns it returns True. With no matching rows it still returns True
    ''' and appends nothing.
    ''' </summary>
    Public Function DJOY07016F08(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        '       機能      :質問票ＣＳＶファイル作成（JISY08F11B)
        '       返り値    :True          ：正常
        '                 ：False         ：エラー
        '       機能説明  :財政状況速報
        '       備考      :コスモスJ：03.04.**
        '*******************************************************************************************************

        Dim objJHDR As System.Data.Odbc.OdbcDataReader = Nothing
        ' The detail reader is reused on every pass: the previous reader is disposed just before
        ' each new detail query, and the last one is disposed in Finally.
        Dim objJDR As System.Data.Odbc.OdbcDataReader = Nothing
        ' SQLstr1 holds the header query and is built once, before the loop. SQLstr2 holds the
        ' detail query and is rebuilt for each header row.
        Dim SQLstr1 As String = ""
        ' Both strings start empty because the code that follows builds them up by appending.
        Dim SQLstr2 As String = ""

        ' The header select reads the DIV 38 row's keys and its own nine values. The keys feed the
        ' detail query and fields 0 to 2; the values fill field 47 and fields 77 to 84.
        SQLstr1 = "Select "
        SQLstr1 += " tb1.NENDO As tb1_NENDO"              '年度
        ' TCD and HCD are read back from this reader. They are inserted unquoted into the detail
        ' query and into the Refer2 condition, and they are formatted into fields 1 and 2.
        SQLstr1 += ", tb1.TCD As tb1_TCD"               '都道府県番号
        SQLstr1 += ", tb1.HCD As tb1_HCD"               '保険者番号
        ' J0001 is handled as text throughout: it is padded with spaces and never parsed as a
        ' number.
        SQLstr1 += ", tb1.J0001 As tb1_J0001"           '（伸び率）診療種類－種別コード
        SQLstr1 += ", tb1.J0011 As tb1_J0011"           '（伸び率）診療種類－入院
        SQLstr1 += ", tb1.J0012 As tb1_J0012"           '（伸び率）診療種類－入院外
        SQLstr1 += ", tb1.J0013 As tb1_J0013"           '（伸び率）診療種類－歯科
        SQLstr1 += ", tb1.J0014 As tb1_J0014"           '（伸び率）診療種類－調剤
        SQLstr1 += ", tb1.J0015 As tb1_J0015"           '（伸び率）診療種類－合計
        ' Of the nine columns, only J0017 is multiplied by 100000 when written, both here and for
        ' each detail row.
        SQLstr1 += ", tb1.J0017 As tb1_J0017"           '（伸び率）平均在院日数－一般
        SQLstr1 += ", tb1.J0018 As tb1_J0018"           '（伸び率）平均在院日数－療養
        SQLstr1 += ", tb1.J0019 As tb1_J0019"           '（伸び率）平均在院日数－感染
        SQLstr1 += ", tb1.NENDO  As tb1_NENDO "         '年度
        SQLstr1 += ", tb1.TCD  As tb1_TCD "             '都道府県番号
        SQLstr1 += ", tb1.HCD  As tb1_HCD "             '保険者番号
        ' No ORDER BY is given, so records are appended in whatever order the database returns the
        ' header rows.
        SQLstr1 += " from JISY08F11B As tb1 "
        ' An empty insurer number selects every insurer of the prefecture; otherwise only that
        ' insurer is selected. Years are quoted with single quotes doubled. The prefecture and
        ' insurer numbers pass through Val, so only a number reaches the SQL text: Val("13x")
        ' gives 13, and a non-numeric value gives 0.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' BETWEEN includes both end years. A row is kept only when three conditions hold: the
            ' insurer exists in 保険者マスタ for that prefecture, its 報告マスタ J_FPD is 1, and its HCD is
            ' not one of 901 to 914. An insurer with no 報告マスタ row fails the J_FPD comparison and
            ' is dropped.
            SQLstr1 = SQLstr1 & " " _
                & "where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & "" _
                & "  and   tb1.DIV=38 " _
                & "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 " _
                & "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' In this branch the insurer number also passes through Val, so leading zeros and
            ' spaces are dropped: "012" reaches the SQL as HCD=12, and " 7 " as HCD=7.
            SQLstr1 = SQLstr1 & " " _
                & "where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & "" _
                & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() & "" _
                & "   and   tb1.DIV=38 " _
                & "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 " _
                & "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' Assigning to the function name only sets the value to return; execution continues into
        ' the Try block.
        DJOY07016F08 = False

        ' All database work and all record building sit inside Try. Any failure, such as a NENDO
        ' that CDate cannot convert or a value that Decimal.Parse rejects, reaches the Catch
        ' block.
        Try
            ' The header reader stays open for the whole loop, so on each pass a detail reader is
            ' opened while it is still open.
            objJHDR = dbj.ExecuteSql2(SQLstr1)
            If (objJHDR.HasRows) Then
                ' Each Read moves to the next header row, and each completed pass appends exactly
                ' one record. The number of records added therefore equals the number of header
                ' rows read.
                While objJHDR.Read()

                    ' NENDO must convert with CDate. The detail query matches t1.NENDO against
                    ' this date rewritten as yyyy/MM/dd text.
                    Dim Y03 As Date = CDate(objJHDR("tb1_NENDO"))

                    ' SQLstr2 has to be cleared here because the lines that follow append to it.
                    ' Without the reset, each pass would carry the previous pass's query text.
                    SQLstr2 = ""
                    ' Each of the six table aliases supplies the same nine columns, aliased as
                    ' tN_Jxxxx so that they can be read by name below.
                    SQLstr2 = SQLstr2 & "" _
                                & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012" _
                                & ",t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015" _
                                & ",t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019" _
                                & ",t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012" _
                                & ",t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015" _
                                & ",t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019" _
                                & ",t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012" _
                                & ",t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015" _
                                & ",t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019" _
                                & ",t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012" _
                                & ",t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015" _
                                & ",t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019" _
                                & ",t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012" _
                                & ",t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015" _
                                & ",t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019" _
                                & ",t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012" _
                                & ",t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015" _
                                & ",t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"

                    ' The six-way self join returns a row only when all six DIV rows 39 to 44
                    ' exist for the same year, prefecture and insurer.
                    SQLstr2 += " FROM JISY08F11B As t1,JISY08F11B As t2,JISY08F11B As t3,JISY08F11B As t4,JISY08F11B As t5,JISY08F11B As t6"
                    ' The key values come from the current header row, which ties each detail
                    ' query to that row's year, prefecture and insurer. The "/" in the date format
                    ' is replaced by the current culture's date separator.
                    SQLstr2 = SQLstr2 _
                            & " WHERE t1.NENDO = t2.NENDO" _
                            & " AND t1.TCD   = t2.TCD" _
                            & " AND t1.HCD   = t2.HCD" _
                            & " AND t1.NENDO = t3.NENDO" _
                            & " AND t1.TCD   = t3.TCD" _
                            & " AND t1.HCD   = t3.HCD" _
                            & " AND t1.NENDO = t4.NENDO" _
                            & " AND t1.TCD   = t4.TCD" _
                            & " AND t1.HCD   = t4.HCD" _
                            & " AND t1.NENDO = t5.NENDO" _
                            & " AND t1.TCD   = t5.TCD" _
                            & " AND t1.HCD   = t5.HCD" _
                            & " AND t1.NENDO = t6.NENDO" _
                            & " AND t1.TCD   = t6.TCD" _
                            & " AND t1.HCD   = t6.HCD" _
                            & " AND  t1.NENDO='" & Y03.ToString("yyyy/MM/dd") & "'" _
                            & " AND t1.TCD=" & objJHDR("tb1_TCD") _
                            & " AND t1.HCD=" & objJHDR("tb1_HCD")

                    ' The database evaluates 01+38 to 06+38, giving DIV 39 to 44. The header
                    ' itself is the DIV 38 row.
                    SQLstr2 += " AND t1.DIV=01+38" _
                             & " AND t2.DIV=02+38" _
                             & " AND t3.DIV=03+38" _
                             & " AND t4.DIV=04+38" _
                             & " AND t5.DIV=05+38" _
                             & " AND t6.DIV=06+38"

                    ' Disposing before reassigning releases the reader from the previous pass. On
                    ' the first pass objJDR is still Nothing, so nothing is disposed.
                    If objJDR IsNot Nothing Then objJDR.Dispose()
                    ' If this query fails, the remaining header rows are not processed and control
                    ' jumps to the Catch block; records already appended stay.
                    objJDR = dbj.ExecuteSql2(SQLstr2)

                    ' Detail row r (0 for DIV 39 to 5 for DIV 44) fills arr(9*r) to arr(9*r + 8)
                    ' in the select order J0001, J0011 to J0015, J0017 to J0019. A null column
                    ' leaves its slot at its start value ("0" for the amounts).
                    Dim arr(54) As String
                    ' The list covers offsets 1 to 5, 7 and 8 of each DIV row (J0011 to J0015,
                    ' J0018 and J0019). Offsets 0 and 6, the J0001 and J0017 slots, are not listed
                    ' and start as Nothing. For example, DIV 40 (r = 1) sets 10 to 14, 16 and 17
                    ' to "0" and leaves 9 and 15 as Nothing.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        arr(k) = "0"
                    Next
                    ' Only the first joined row is read. When no row is found, every detail slot
                    ' keeps its start value and the record is still appended below.
                    If (objJDR.HasRows) Then
                        ' HasRows guarantees a first row, so this single Read lands on it. Any
                        ' further joined rows are ignored.
                        objJDR.Read()
                        ' Assigning a database value to a String element turns it into text. The
                        ' amounts therefore reach arr as strings and are converted back to numbers
                        ' when the record is written.
                        If Not IsDBNull(objJDR("t1_J0001")) Then
                            arr(0) = objJDR("t1_J0001")
                        End If
                        If Not IsDBNull(objJDR("t1_J0011")) Then
                            arr(1) = objJDR("t1_J0011")
                        End If
                        If Not IsDBNull(objJDR("t1_J0012")) Then
                            arr(2) = objJDR("t1_J0012")
                        End If
                        If Not IsDBNull(objJDR("t1_J0013")) Then
                            arr(3) = objJDR("t1_J0013")
                        End If
                        If Not IsDBNull(objJDR("t1_J0014")) Then
                            arr(4) = objJDR("t1_J0014")
                        End If
                        If Not IsDBNull(objJDR("t1_J0015")) Then
                            arr(5) = objJDR("t1_J0015")
                        End If
                        If Not IsDBNull(objJDR("t1_J0017")) Then
                            ' arr(6) is the J0017 value of DIV 39; it is later scaled by 100000
                            ' and written to field 90.
                            arr(6) = objJDR("t1_J0017")
                        End If
                        If Not IsDBNull(objJDR("t1_J0018")) Then
                            arr(7) = objJDR("t1_J0018")
                        End If
                        If Not IsDBNull(objJDR("t1_J0019")) Then
                            arr(8) = objJDR("t1_J0019")
                        End If

                        ' Offsets 9 to 17 take t2, the DIV 40 row, in the same column order as t1.
                        If Not IsDBNull(objJDR("t2_J0001")) Then
                            arr(9) = objJDR("t2_J0001")
                        End If
                        If Not IsDBNull(objJDR("t2_J0011")) Then
                            arr(10) = objJDR("t2_J0011")
                        End If
                        If Not IsDBNull(objJDR("t2_J0012")) Then
                            arr(11) = objJDR("t2_J0012")
                        End If
                        If Not IsDBNull(objJDR("t2_J0013")) Then
                            arr(12) = objJDR("t2_J0013")
                        End If
                        If Not IsDBNull(objJDR("t2_J0014")) Then
                            arr(13) = objJDR("t2_J0014")
                        End If
                        If Not IsDBNull(objJDR("t2_J0015")) Then
                            arr(14) = objJDR("t2_J0015")
                        End If
                        If Not IsDBNull(objJDR("t2_J0017")) Then
                            arr(15) = objJDR("t2_J0017")
                        End If
                        If Not IsDBNull(objJDR("t2_J0018")) Then
                            arr(16) = objJDR("t2_J0018")
                        End If
                        If Not IsDBNull(objJDR("t2_J0019")) Then
                            arr(17) = objJDR("t2_J0019")
                        End If

                        ' Offsets 18 to 26 take t3, the DIV 41 row.
                        If Not IsDBNull(objJDR("t3_J0001")) Then
                            arr(18) = objJDR("t3_J0001")
                        End If
                        If Not IsDBNull(objJDR("t3_J0011")) Then
                            arr(19) = objJDR("t3_J0011")
                        End If
                        If Not IsDBNull(objJDR("t3_J0012")) Then
                            arr(20) = objJDR("t3_J0012")
                        End If
                        If Not IsDBNull(objJDR("t3_J0013")) Then
                            arr(21) = objJDR("t3_J0013")
                        End If
                        If Not IsDBNull(objJDR("t3_J0014")) Then
                            arr(22) = objJDR("t3_J0014")
                        End If
                        If Not IsDBNull(objJDR("t3_J0015")) Then
                            arr(23) = objJDR("t3_J0015")
                        End If
                        If Not IsDBNull(objJDR("t3_J0017")) Then
                            arr(24) = objJDR("t3_J0017")
                        End If
                        If Not IsDBNull(objJDR("t3_J0018")) Then
                            arr(25) = objJDR("t3_J0018")
                        End If
                        If Not IsDBNull(objJDR("t3_J0019")) Then
                            arr(26) = objJDR("t3_J0019")
                        End If

                        ' Offsets 27 to 35 take t4, the DIV 42 row.
                        If Not IsDBNull(objJDR("t4_J0001")) Then
                            arr(27) = objJDR("t4_J0001")
                        End If
                        If Not IsDBNull(objJDR("t4_J0011")) Then
                            arr(28) = objJDR("t4_J0011")
                        End If
                        If Not IsDBNull(objJDR("t4_J0012")) Then
                            arr(29) = objJDR("t4_J0012")
                        End If
                        If Not IsDBNull(objJDR("t4_J0013")) Then
                            arr(30) = objJDR("t4_J0013")
                        End If
                        If Not IsDBNull(objJDR("t4_J0014")) Then
                            arr(31) = objJDR("t4_J0014")
                        End If
                        If Not IsDBNull(objJDR("t4_J0015")) Then
                            arr(32) = objJDR("t4_J0015")
                        End If
                        If Not IsDBNull(objJDR("t4_J0017")) Then
                            arr(33) = objJDR("t4_J0017")
                        End If
                        If Not IsDBNull(objJDR("t4_J0018")) Then
                            arr(34) = objJDR("t4_J0018")
                        End If
                        If Not IsDBNull(objJDR("t4_J0019")) Then
                            arr(35) = objJDR("t4_J0019")
                        End If

                        ' Offsets 36 to 44 take t5, the DIV 43 row.
                        If Not IsDBNull(objJDR("t5_J0001")) Then
                            arr(36) = objJDR("t5_J0001")
                        End If
                        If Not IsDBNull(objJDR("t5_J0011")) Then
                            arr(37) = objJDR("t5_J0011")
                        End If
                        If Not IsDBNull(objJDR("t5_J0012")) Then
                            arr(38) = objJDR("t5_J0012")
                        End If
                        If Not IsDBNull(objJDR("t5_J0013")) Then
                            arr(39) = objJDR("t5_J0013")
                        End If
                        If Not IsDBNull(objJDR("t5_J0014")) Then
                            arr(40) = objJDR("t5_J0014")
                        End If
                        If Not IsDBNull(objJDR("t5_J0015")) Then
                            arr(41) = objJDR("t5_J0015")
                        End If
                        If Not IsDBNull(objJDR("t5_J0017")) Then
                            arr(42) = objJDR("t5_J0017")
                        End If
                        If Not IsDBNull(objJDR("t5_J0018")) Then
                            arr(43) = objJDR("t5_J0018")
                        End If
                        If Not IsDBNull(objJDR("t5_J0019")) Then
                            arr(44) = objJDR("t5_J0019")
                        End If

                        ' Offsets 45 to 53 take t6, the DIV 44 row; arr(53) is the last slot the
                        ' copy fills.
                        If Not IsDBNull(objJDR("t6_J0001")) Then
                            arr(45) = objJDR("t6_J0001")
                        End If
                        If Not IsDBNull(objJDR("t6_J0011")) Then
                            arr(46) = objJDR("t6_J0011")
                        End If
                        If Not IsDBNull(objJDR("t6_J0012")) Then
                            arr(47) = objJDR("t6_J0012")
                        End If
                        If Not IsDBNull(objJDR("t6_J0013")) Then
                            arr(48) = objJDR("t6_J0013")
                        End If
                        If Not IsDBNull(objJDR("t6_J0014")) Then
                            arr(49) = objJDR("t6_J0014")
                        End If
                        If Not IsDBNull(objJDR("t6_J0015")) Then
                            arr(50) = objJDR("t6_J0015")
                        End If
                        If Not IsDBNull(objJDR("t6_J0017")) Then
                            arr(51) = objJDR("t6_J0017")
                        End If
                        If Not IsDBNull(objJDR("t6_J0018")) Then
                            arr(52) = objJDR("t6_J0018")
                        End If
                        If Not IsDBNull(objJDR("t6_J0019")) Then
                            arr(53) = objJDR("t6_J0019")
                        End If
                    End If

                    ' The s variables regroup arr by column instead of by DIV row: s(6*c + r + 1)
                    ' = arr(9*r + c). Here c is the column (0 = J0001 … 8 = J0019) and r is the
                    ' row (0 = DIV 39 … 5 = DIV 44). For example s7 = arr(1) is J0011 of DIV 39,
                    ' and s12 = arr(46) is J0011 of DIV 44.
                    Dim s1 As String = arr(0)
                    ' s1 to s6 are the six J0001 codes of DIV 39 to 44, and they are written to
                    ' fields 48 to 53 in that order.
                    Dim s2 As String = arr(9)
                    Dim s3 As String = arr(18)
                    Dim s4 As String = arr(27)
                    Dim s5 As String = arr(36)
                    Dim s6 As String = arr(45)

                    ' s7 to s12 are J0011 for DIV 39 to 44. They go to the first numeric field of
                    ' each row's block: 85, 93, 101, 109, 117 and 125.
                    Dim s7 As String = arr(1)
                    Dim s8 As String = arr(10)
                    Dim s9 As String = arr(19)
                    Dim s10 As String = arr(28)
                    Dim s11 As String = arr(37)
                    Dim s12 As String = arr(46)

                    Dim s13 As String = arr(2)
                    Dim s14 As String = arr(11)
                    Dim s15 As String = arr(20)
                    Dim s16 As String = arr(29)
                    Dim s17 As String = arr(38)
                    Dim s18 As String = arr(47)

                    Dim s19 As String = arr(3)
                    Dim s20 As String = arr(12)
                    Dim s21 As String = arr(21)
                    Dim s22 As String = arr(30)
                    Dim s23 As String = arr(39)
                    Dim s24 As String = arr(48)

                    Dim s25 As String = arr(4)
                    Dim s26 As String = arr(13)
                    Dim s27 As String = arr(22)
                    Dim s28 As String = arr(31)
                    Dim s29 As String = arr(40)
                    Dim s30 As String = arr(49)

                    Dim s31 As String = arr(5)
                    Dim s32 As String = arr(14)
                    Dim s33 As String = arr(23)
                    Dim s34 As String = arr(32)
                    Dim s35 As String = arr(41)
                    Dim s36 As String = arr(50)

                    ' s37 to s42 hold the J0017 slots, which start as Nothing. When no detail row
                    ' is found they are still Nothing here, and the scaled conversion later turns
                    ' Nothing into 0.
                    Dim s37 As String = arr(6)
                    Dim s38 As String = arr(15)
                    Dim s39 As String = arr(24)
                    Dim s40 As String = arr(33)
                    Dim s41 As String = arr(42)
                    Dim s42 As String = arr(51)

                    Dim s43 As String = arr(7)
                    Dim s44 As String = arr(16)
                    Dim s45 As String = arr(25)
                    Dim s46 As String = arr(34)
                    Dim s47 As String = arr(43)
                    Dim s48 As String = arr(52)

                    ' s49 to s54 are J0019 for DIV 39 to 44. They go to the last field of each
                    ' block: 92, 100, 108, 116, 124 and 132.
                    Dim s49 As String = arr(8)
                    Dim s50 As String = arr(17)
                    Dim s51 As String = arr(26)
                    Dim s52 As String = arr(35)
                    Dim s53 As String = arr(44)
                    Dim s54 As String = arr(53)

                    ' OUTCNT is raised before the ReDim so that the new record sits at the new
                    ' upper bound. With OUTCNT at 0 on entry, the first record goes to second
                    ' index 1.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only change the last dimension, which is why the record
                    ' index is the second subscript. The first bound must stay 200 wherever
                    ' JISYFDW is redimensioned. OUTCNT is not reset here, so records are added
                    ' after those already held.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Only the two-digit year of NENDO is written.
                    JISYFDW(0, OUTCNT) = Date.Parse(objJHDR("tb1_NENDO")).ToString("yy")             '年度
                    ' Val then fixed width: a prefecture of 1 becomes "01", and an insurer of 7
                    ' becomes "007".
                    JISYFDW(1, OUTCNT) = Val(objJHDR("tb1_TCD")).ToString("00")                 '都道府県番号
                    ' Val drops any non-digit tail before the zero padding, so an HCD value of 12
                    ' is written "012".
                    JISYFDW(2, OUTCNT) = Val(objJHDR("tb1_HCD")).ToString("000")                '保険者番号
                    ' Every record this function produces carries the same classification number.
                    JISYFDW(3, OUTCNT) = "08"                                                   '分類番号
                    ' The provision date is the day the export runs, so the same data exported on
                    ' different days differs in this field.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                          '提供年月日
                    ' Refer2 is asked for the DIV column of the 保険者マスタ row that matches this
                    ' insurer and prefecture. Its result passes through Val and the "0" format, so
                    ' a non-numeric result is written as "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & objJHDR("tb1_HCD") & " and TCD=" & objJHDR("tb1_TCD"))).ToString("0")      '保険者種類
                    ' This 84-space filler sits between the key fields and the data fields.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)                                   '空白  （フィルター用）

                    ' J0001 is left-justified and padded with spaces to 10 by LenB's count. A
                    ' value already 10 or longer is kept uncut.
                    JISYFDW(47, OUTCNT) = If(LenB(objJHDR("tb1_J0001")) < 10, (objJHDR("tb1_J0001") & New String(" "c, 10 - LenB(objJHDR("tb1_J0001")))), (objJHDR("tb1_J0001")))
                    ' The header row's own values fill fields 47 and 77 to 84. Detail row r fills
                    ' field 48 + r and fields 85 + 8r to 92 + 8r, so DIV 44 ends at field 132.
                    JISYFDW(77, OUTCNT) = If(objJHDR("tb1_J0011") >= 0, "0" & Abs(Decimal.Parse(objJHDR("tb1_J0011"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(objJHDR("tb1_J0011"))).ToString("000000000000"))
                    ' Unlike the detail values, header values are not checked for DBNull. A null
                    ' in any of these columns makes the comparison or the Decimal.Parse conversion
                    ' fail, and the exception goes to the Catch block.
                    JISYFDW(78, OUTCNT) = If(objJHDR("tb1_J0012") >= 0, "0" & Abs(Decimal.Parse(objJHDR("tb1_J0012"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(objJHDR("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(objJHDR("tb1_J0013") >= 0, "0" & Abs(Decimal.Parse(objJHDR("tb1_J0013"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(objJHDR("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(objJHDR("tb1_J0014") >= 0, "0" & Abs(Decimal.Parse(objJHDR("tb1_J0014"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(objJHDR("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(objJHDR("tb1_J0015") >= 0, "0" & Abs(Decimal.Parse(objJHDR("tb1_J0015"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(objJHDR("tb1_J0015"))).ToString("000000000000"))
                    ' Only the J0017 column is multiplied by 100000 before formatting, so five
                    ' decimal places survive as digits: 1.23456 becomes 123456 and is written
                    ' "0000000123456". J0018 and J0019 are written without scaling. The same rule
                    ' applies at fields 90, 98, 106, 114, 122 and 130.
                    JISYFDW(82, OUTCNT) = If(objJHDR("tb1_J0017") >= 0, "0" & Abs(Decimal.Parse(objJHDR("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(objJHDR("tb1_J0017") * 100000)).ToString("000000000000"))
                    ' J0018 is not scaled, so its fraction is lost to rounding: 12.6 is written
                    ' "0000000000013".
                    JISYFDW(83, OUTCNT) = If(objJHDR("tb1_J0018") >= 0, "0" & Abs(Decimal.Parse(objJHDR("tb1_J0018"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(objJHDR("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(objJHDR("tb1_J0019") >= 0, "0" & Abs(Decimal.Parse(objJHDR("tb1_J0019"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(objJHDR("tb1_J0019"))).ToString("000000000000"))

                    ' Field 48 gets the DIV 39 code with the same padding as field 47: a code that
                    ' LenB counts as 4 gets 6 trailing spaces. Fields 7 to 46, 54 to 76 and 133 to
                    ' 200 are never assigned here and stay Nothing in each new record.
                    JISYFDW(48, OUTCNT) = If(LenB(s1) < 10, (s1 & New String(" "c, 10 - LenB(s1))), (s1))
                    ' Each numeric field is 13 characters: "0" for zero or more, "-" otherwise,
                    ' then the absolute value rounded to a whole number in 12 zero-padded digits.
                    ' For example, 25 gives "0000000000025" and -3 gives "-000000000003". A small
                    ' negative value that rounds to 0 keeps the minus sign with all-zero digits. A
                    ' magnitude of 10^12 or more yields extra digits and widens the field.
                    JISYFDW(85, OUTCNT) = If(s7 >= 0, "0" & Abs(Decimal.Parse(s7)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s7)).ToString("000000000000"))
                    ' Within each block, the eight numeric fields follow the column order J0011 to
                    ' J0015, then J0017 to J0019, so field 86 is J0012 of DIV 39. The test s13 >=
                    ' 0 converts the string to a number, and Decimal.Parse then reads the same
                    ' string again.
                    JISYFDW(86, OUTCNT) = If(s13 >= 0, "0" & Abs(Decimal.Parse(s13)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s13)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(s19 >= 0, "0" & Abs(Decimal.Parse(s19)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s19)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(s25 >= 0, "0" & Abs(Decimal.Parse(s25)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s25)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(s31 >= 0, "0" & Abs(Decimal.Parse(s31)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s31)).ToString("000000000000"))
                    ' s37 is converted to a number for the multiplication, and the product is
                    ' turned back into text for Decimal.Parse. A slot still holding Nothing
                    ' therefore becomes 0 here, and 0.5 becomes 50000, written "0000000050000".
                    JISYFDW(90, OUTCNT) = If(s37 >= 0, "0" & Abs(Decimal.Parse(s37 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s37 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(s43 >= 0, "0" & Abs(Decimal.Parse(s43)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s43)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(s49 >= 0, "0" & Abs(Decimal.Parse(s49)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s49)).ToString("000000000000"))

                    ' Fields 49 and 93 to 100 hold the DIV 40 row. Each s variable used is one
                    ' above its counterpart in the DIV 39 block: s8 for s7, s14 for s13, and so
                    ' on.
                    JISYFDW(49, OUTCNT) = If(LenB(s2) < 10, (s2 & New String(" "c, 10 - LenB(s2))), (s2))
                    JISYFDW(93, OUTCNT) = If(s8 >= 0, "0" & Abs(Decimal.Parse(s8)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s8)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(s14 >= 0, "0" & Abs(Decimal.Parse(s14)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s14)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(s20 >= 0, "0" & Abs(Decimal.Parse(s20)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s20)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(s26 >= 0, "0" & Abs(Decimal.Parse(s26)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s26)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(s32 >= 0, "0" & Abs(Decimal.Parse(s32)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s32)).ToString("000000000000"))
                    ' Field 98 is the scaled J0017 of DIV 40, taken from s38.
                    JISYFDW(98, OUTCNT) = If(s38 >= 0, "0" & Abs(Decimal.Parse(s38 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s38 * 100000)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(s44 >= 0, "0" & Abs(Decimal.Parse(s44)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s44)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(s50 >= 0, "0" & Abs(Decimal.Parse(s50)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s50)).ToString("000000000000"))

                    ' Fields 50 and 101 to 108 hold the DIV 41 row, using s3, then s9, s15 and so
                    ' on up to s51.
                    JISYFDW(50, OUTCNT) = If(LenB(s3) < 10, (s3 & New String(" "c, 10 - LenB(s3))), (s3))
                    JISYFDW(101, OUTCNT) = If(s9 >= 0, "0" & Abs(Decimal.Parse(s9)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s9)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(s15 >= 0, "0" & Abs(Decimal.Parse(s15)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s15)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(s21 >= 0, "0" & Abs(Decimal.Parse(s21)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s21)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(s27 >= 0, "0" & Abs(Decimal.Parse(s27)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s27)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(s33 >= 0, "0" & Abs(Decimal.Parse(s33)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s33)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(s39 >= 0, "0" & Abs(Decimal.Parse(s39 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s39 * 100000)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(s45 >= 0, "0" & Abs(Decimal.Parse(s45)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s45)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(s51 >= 0, "0" & Abs(Decimal.Parse(s51)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s51)).ToString("000000000000"))

                    ' Fields 51 and 109 to 116 hold the DIV 42 row, using s4, then s10, s16 and so
                    ' on up to s52.
                    JISYFDW(51, OUTCNT) = If(LenB(s4) < 10, (s4 & New String(" "c, 10 - LenB(s4))), (s4))
                    JISYFDW(109, OUTCNT) = If(s10 >= 0, "0" & Abs(Decimal.Parse(s10)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s10)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(s16 >= 0, "0" & Abs(Decimal.Parse(s16)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s16)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(s22 >= 0, "0" & Abs(Decimal.Parse(s22)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s22)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(s28 >= 0, "0" & Abs(Decimal.Parse(s28)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s28)).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(s34 >= 0, "0" & Abs(Decimal.Parse(s34)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s34)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(s40 >= 0, "0" & Abs(Decimal.Parse(s40 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s40 * 100000)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(s46 >= 0, "0" & Abs(Decimal.Parse(s46)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s46)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(s52 >= 0, "0" & Abs(Decimal.Parse(s52)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s52)).ToString("000000000000"))

                    ' Fields 52 and 117 to 124 hold the DIV 43 row, using s5, then s11, s17 and so
                    ' on up to s53.
                    JISYFDW(52, OUTCNT) = If(LenB(s5) < 10, (s5 & New String(" "c, 10 - LenB(s5))), (s5))
                    JISYFDW(117, OUTCNT) = If(s11 >= 0, "0" & Abs(Decimal.Parse(s11)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s11)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(s17 >= 0, "0" & Abs(Decimal.Parse(s17)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s17)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(s23 >= 0, "0" & Abs(Decimal.Parse(s23)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s23)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(s29 >= 0, "0" & Abs(Decimal.Parse(s29)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s29)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(s35 >= 0, "0" & Abs(Decimal.Parse(s35)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s35)).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(s41 >= 0, "0" & Abs(Decimal.Parse(s41 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s41 * 100000)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(s47 >= 0, "0" & Abs(Decimal.Parse(s47)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s47)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(s53 >= 0, "0" & Abs(Decimal.Parse(s53)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s53)).ToString("000000000000"))

                    ' Fields 53 and 125 to 132 hold the DIV 44 row, the last block. Field 132 is
                    ' the highest index any record gets here, inside the first bound of 200.
                    JISYFDW(53, OUTCNT) = If(LenB(s6) < 10, (s6 & New String(" "c, 10 - LenB(s6))), (s6))
                    JISYFDW(125, OUTCNT) = If(s12 >= 0, "0" & Abs(Decimal.Parse(s12)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s12)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(s18 >= 0, "0" & Abs(Decimal.Parse(s18)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s18)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(s24 >= 0, "0" & Abs(Decimal.Parse(s24)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s24)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(s30 >= 0, "0" & Abs(Decimal.Parse(s30)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s30)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(s36 >= 0, "0" & Abs(Decimal.Parse(s36)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s36)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(s42 >= 0, "0" & Abs(Decimal.Parse(s42 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s42 * 100000)).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(s48 >= 0, "0" & Abs(Decimal.Parse(s48)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s48)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(s54 >= 0, "0" & Abs(Decimal.Parse(s54)).ToString("000000000000"), "-" & Abs(Decimal.Parse(s54)).ToString("000000000000"))
                End While
            End If

        Catch ex As Exception
            ' The function name is prefixed to the message, and the original exception is kept as
            ' the inner exception. Records appended before the failure stay in JISYFDW and stay
            ' counted in OUTCNT.
            Throw New Exception("DJOY07016F08 " & ex.Message, ex)
        Finally
            ' Disposing here covers the reader from the last pass, and also any reader left open
            ' when an exception broke off the loop.
            If objJDR IsNot Nothing Then objJDR.Dispose()
            ' The header reader is disposed on both success and failure.
            If (Not objJHDR Is Nothing) Then
                objJHDR.Dispose()
            End If

        End Try

        ' This line is reached only when the Try block finishes without an exception, and by then
        ' Finally has already disposed both readers.
        DJOY07016F08 = True
    End Function

End Class
