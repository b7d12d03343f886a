' Builds one fixed-width statistics record per matching base row of JISY09F21A and appends it to
' the JISYFDW array, counting records in OUTCNT. A first query picks DIV 28 rows for a year range
' and one prefecture, optionally one HCD, filtered through 保険者マスタ and 報告マスタ. For each of those
' rows a second query joins the same table six times to fetch the DIV 29 to 34 rows with the same
' NENDO, TCD and HCD. Values from both queries become space-padded text and signed 13-character
' numbers at fixed JISYFDW indexes. Because the array is grown with ReDim Preserve, records from
' earlier calls stay in place.
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Runtime.Remoting.Metadata.W3cXsd2001
Imports System.Web.UI.WebControls


Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Arguments are spliced into SQL text: the two years as quoted literals, and the prefecture
    ''' and HCD numbers through Val, so a non-numeric number becomes 0 and matches nothing. The
    ''' result is True once every base row has been turned into a record. It is also True when no
    ''' row matches, and then nothing is appended. A failure comes back as an exception, never as
    ''' False, because the Catch rethrows.
    ''' </summary>
    Public Function DJOY08022F07(ByVal g開始年度 As String,
                             ByVal g終了年度 As String,
                             ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                             ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '　概要　：　年度別統計一覧表（ＦＰＤ）　　　　　　　　
        '　関数名：　DJOY08022F07
        '　戻り値：　True=正常終了、False=異常終了
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Const ID_CYUMONKUBUN As String = "07"

        ' Both readers start as Nothing so the Finally block can tell whether each was ever
        ' opened. objAdoKIHON02 stays open for the whole outer loop, while objKIHONCK is replaced
        ' on every base row. Both come from dbj.ExecuteSql2 and are open at the same time.
        Dim objAdoKIHON02 As OdbcDataReader = Nothing
        Dim objKIHONCK As OdbcDataReader = Nothing
        Dim strSQLKIHON02 As String = ""
        Dim strSQLKIHONCK As String = ""

        ' The tb1_ aliases are the names the loop later reads back with Item, so renaming one here
        ' means changing every Item call that uses it. The base row carries J0001, J0011 to J0015
        ' and J0017 to J0019. These are the same text column and eight numeric columns that each
        ' joined alias later supplies for the record.
        strSQLKIHON02 = "Select "
        strSQLKIHON02 &= " tb1.NENDO As tb1_NENDO"
        strSQLKIHON02 &= ", tb1.TCD As tb1_TCD"
        strSQLKIHON02 &= ", tb1.HCD As tb1_HCD"
        strSQLKIHON02 &= ", tb1.J0001 As tb1_J0001"
        strSQLKIHON02 &= ", tb1.J0011 As tb1_J0011"
        strSQLKIHON02 &= ", tb1.J0012 As tb1_J0012"
        strSQLKIHON02 &= ", tb1.J0013 As tb1_J0013"
        strSQLKIHON02 &= ", tb1.J0014 As tb1_J0014"
        strSQLKIHON02 &= ", tb1.J0015 As tb1_J0015"
        strSQLKIHON02 &= ", tb1.J0017 As tb1_J0017"
        strSQLKIHON02 &= ", tb1.J0018 As tb1_J0018"
        strSQLKIHON02 &= ", tb1.J0019 As tb1_J0019"
        strSQLKIHON02 &= ", tb1.NENDO  As tb1_NENDO "
        strSQLKIHON02 &= ", tb1.TCD  As tb1_TCD "
        strSQLKIHON02 &= ", tb1.HCD  As tb1_HCD "
        strSQLKIHON02 &= " from JISY09F21A As tb1 "

        ' Only an exactly empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ selects every HCD of the prefecture. Any other text,
        ' even spaces, takes the Else branch, where Val of blank text is 0 and the filter becomes
        ' tb1.HCD=0. Val also drops leading zeros and stops at the first non-numeric character, so
        ' "012" gives HCD=12 and "07" gives TCD=7.
        If (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "") Then
            ' Every single quote in the year strings is doubled before they go inside quotes, so a
            ' value such as 2019'x becomes 2019''x and stays one literal. A row passes only when
            ' its HCD/TCD pair exists in 保険者マスタ, the matching 報告マスタ row has J_FPD equal to 1, and
            ' the HCD text is none of 901 to 914. If 報告マスタ has no such row, the subquery yields
            ' NULL, NULL=1 is not true, and the row is left out.
            strSQLKIHON02 &= " where " _
            & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
            & "  and  " _
            & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & " " _
            & " and  " _
            & " tb1.DIV=28 " _
            & "and " _
            & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
            & " and  " _
            & " (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
            & "  and  " _
            & " HCD=tb1.HCD)=1 and " _
            & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and " _
            & "tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and " _
            & "tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same condition as the If branch, plus tb1.HCD equal to the Val of gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. Each
            ' branch repeats the whole condition, so a change to one must be copied to the other.
            ' Otherwise the all-HCD and single-HCD runs select rows by different rules.
            strSQLKIHON02 &= " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
            & "  and  " _
            & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & " " _
            & "  and  " _
            & " tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() & " " _
            & "  and  " _
            & " tb1.DIV=28 " _
            & "and " _
            & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
            & " and  " _
            & " (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
            & "  and  " _
            & " HCD=tb1.HCD)=1 and " _
            & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and " _
            & "tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and " _
            & "tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' The result is set to False first and to True only on the last line, which runs only when
        ' the Try block ends without an exception.
        DJOY08022F07 = False
        Try

            ' Any failure here, such as SQL made invalid by the year strings, goes to the Catch
            ' and is rethrown with the method name in front.
            objAdoKIHON02 = dbj.ExecuteSql2(strSQLKIHON02)						'ＳＱＬ実行

            ' With no base rows the loop is skipped, OUTCNT and JISYFDW stay untouched, and the
            ' method still returns True.
            If objAdoKIHON02.HasRows Then								'読込データあり

                ' Each base row yields exactly one record. The code below increments OUTCNT and
                ' grows JISYFDW with ReDim Preserve, whose first bound must stay 200 because
                ' Preserve can change only the last dimension. It then fills indexes 0 to 6: the
                ' two-digit year (a NENDO of 2019/04/01 gives "19"), TCD as two digits (7 gives
                ' "07"), HCD as three (12 gives "012"), the constant "07", today's date, the
                ' Refer2 result as a plain number (Val gives 0 for non-numeric text) and 84
                ' spaces.
                While (objAdoKIHON02.Read())

                    ' The NENDO value is converted implicitly to Date. If it cannot become a Date,
                    ' this raises before any record for the row exists, and the Catch ends the
                    ' whole call. In the custom format used below, "/" is the current culture's
                    ' date separator, so the literal sent to the second query follows the thread
                    ' culture.
                    Dim dtNenndo As Date = objAdoKIHON02.Item("tb1_NENDO")

                    ' Cleared on every base row so the second query never carries text from the
                    ' previous row.
                    strSQLKIHONCK = ""

                    ' Sixty columns are selected, ten per alias t1 to t6, in the order J0001,
                    ' J0011 to J0019. The tN_Jxxxx aliases are exactly the names the If chain
                    ' below reads, so adding or renaming a column needs a matching Item call and
                    ' array slot.
                    strSQLKIHONCK &= "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' All six aliases read the same table. The alias number N later picks both the
                    ' DIV value and the block of kihonckarr slots.
                    strSQLKIHONCK &= " FROM JISY09F21A As t1,JISY09F21A As t2,JISY09F21A As t3,JISY09F21A As t4,JISY09F21A As t5,JISY09F21A As t6"
                    ' The six aliases are joined on the base record's NENDO, TCD and HCD. If any
                    ' one of DIV 29 to 34 is missing for that key, the join yields no row at all.
                    ' Then HasRows is False and every kihonckarr slot keeps its start value. The year
                    ' is sent back as a "yyyy/MM/dd" literal taken from dtNenndo, so the match
                    ' depends on NENDO accepting that text form.
                    strSQLKIHONCK &= " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND " _
                    & " t1.NENDO='" & dtNenndo.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & objAdoKIHON02.Item("tb1_TCD") & " AND t1.HCD=" & objAdoKIHON02.Item("tb1_HCD")
                    ' SQL computes the DIV of alias tN as N+28: t1 needs DIV 29, t4 needs 04+28 =
                    ' 32, and t6 needs 34. With the base query's DIV=28, one record combines seven
                    ' DIV rows for a single NENDO, TCD and HCD.
                    strSQLKIHONCK &= " AND t1.DIV=01+28 AND t2.DIV=02+28 AND t3.DIV=03+28 AND t4.DIV=04+28 AND t5.DIV=05+28 AND t6.DIV=06+28"

                    ' The previous base row's reader is released before the variable is
                    ' overwritten; otherwise only the last one would reach the Finally. On the
                    ' first row the variable is still Nothing, so nothing is disposed.
                    If objKIHONCK IsNot Nothing Then objKIHONCK.Dispose()
                    objKIHONCK = dbj.ExecuteSql2(strSQLKIHONCK)							'ＳＱＬ実行

                    ' A new 61-slot array (indexes 0 to 60) is made for each base row, so no
                    ' joined value leaks into the next record. The slot is (N-1)*10 plus 0 for
                    ' J0001, or plus 1 to 9 for J0011 to J0019. For example, t3_J0014 goes to
                    ' (3-1)*10+4 = 24.
                    Dim kihonckarr(60) As String
                    ' Offsets 1 to 5, 8 and 9 of each group start as "0". So when no joined row is
                    ' found, that group's J0011 to J0015, J0018 and J0019 fields each print as
                    ' "0000000000000". Offsets 0, 6 and 7 (J0001, J0016, J0017) get no start value
                    ' and stay Nothing unless the row supplies them.
                    For Each k0 As Integer In {1, 2, 3, 4, 5, 8, 9, 11, 12, 13, 14, 15, 18, 19, 21, 22, 23, 24, 25, 28, 29, 31, 32, 33, 34, 35, 38, 39, 41, 42, 43, 44, 45, 48, 49, 51, 52, 53, 54, 55, 58, 59}
                        kihonckarr(k0) = "0"
                    Next
                    ' Only the first joined row is used. AndAlso keeps Read from running when
                    ' HasRows is False, and a second matching row, if the keys repeat, is never
                    ' read.
                    If objKIHONCK.HasRows AndAlso objKIHONCK.Read() Then								'読込データあり
                        ' A DBNull column is skipped, which leaves its slot at its start value rather than
                        ' an empty string.
                        If IsDBNull(objKIHONCK.Item("t1_J0001")) Then

                        Else
                            ' Values are stored through implicit conversion to String, so a
                            ' numeric column arrives as its default text form and is parsed back
                            ' to a number when the record is built.
                            kihonckarr(0) = objKIHONCK.Item("t1_J0001")
                        End If
                        If IsDBNull(objKIHONCK.Item("t1_J0011")) Then

                        Else
                            kihonckarr(1) = objKIHONCK.Item("t1_J0011")
                        End If
                        If IsDBNull(objKIHONCK.Item("t1_J0012")) Then

                        Else
                            kihonckarr(2) = objKIHONCK.Item("t1_J0012")
                        End If
                        If IsDBNull(objKIHONCK.Item("t1_J0013")) Then

                        Else
                            kihonckarr(3) = objKIHONCK.Item("t1_J0013")
                        End If
                        If IsDBNull(objKIHONCK.Item("t1_J0014")) Then

                        Else
                            kihonckarr(4) = objKIHONCK.Item("t1_J0014")
                        End If
                        If IsDBNull(objKIHONCK.Item("t1_J0015")) Then

                        Else
                            kihonckarr(5) = objKIHONCK.Item("t1_J0015")
                        End If
                        If IsDBNull(objKIHONCK.Item("t1_J0016")) Then

                        Else
                            kihonckarr(6) = objKIHONCK.Item("t1_J0016")
                        End If
                        If IsDBNull(objKIHONCK.Item("t1_J0017")) Then

                        Else
                            kihonckarr(7) = objKIHONCK.Item("t1_J0017")
                        End If
                        If IsDBNull(objKIHONCK.Item("t1_J0018")) Then

                        Else
                            kihonckarr(8) = objKIHONCK.Item("t1_J0018")
                        End If
                        If IsDBNull(objKIHONCK.Item("t1_J0019")) Then

                        Else
                            kihonckarr(9) = objKIHONCK.Item("t1_J0019")
                        End If
                        ' Alias t2 fills slots 10 to 19, in the same column order as t1 uses for 0
                        ' to 9.
                        If IsDBNull(objKIHONCK.Item("t2_J0001")) Then

                        Else
                            kihonckarr(10) = objKIHONCK.Item("t2_J0001")
                        End If
                        If IsDBNull(objKIHONCK.Item("t2_J0011")) Then

                        Else
                            kihonckarr(11) = objKIHONCK.Item("t2_J0011")
                        End If
                        If IsDBNull(objKIHONCK.Item("t2_J0012")) Then

                        Else
                            kihonckarr(12) = objKIHONCK.Item("t2_J0012")
                        End If
                        If IsDBNull(objKIHONCK.Item("t2_J0013")) Then

                        Else
                            kihonckarr(13) = objKIHONCK.Item("t2_J0013")
                        End If
                        If IsDBNull(objKIHONCK.Item("t2_J0014")) Then

                        Else
                            kihonckarr(14) = objKIHONCK.Item("t2_J0014")
                        End If
                        If IsDBNull(objKIHONCK.Item("t2_J0015")) Then

                        Else
                            kihonckarr(15) = objKIHONCK.Item("t2_J0015")
                        End If
                        If IsDBNull(objKIHONCK.Item("t2_J0016")) Then

                        Else
                            kihonckarr(16) = objKIHONCK.Item("t2_J0016")
                        End If
                        If IsDBNull(objKIHONCK.Item("t2_J0017")) Then

                        Else
                            kihonckarr(17) = objKIHONCK.Item("t2_J0017")
                        End If
                        If IsDBNull(objKIHONCK.Item("t2_J0018")) Then

                        Else
                            kihonckarr(18) = objKIHONCK.Item("t2_J0018")
                        End If
                        If IsDBNull(objKIHONCK.Item("t2_J0019")) Then

                        Else
                            kihonckarr(19) = objKIHONCK.Item("t2_J0019")
                        End If
                        ' Alias t3 fills slots 20 to 29.
                        If IsDBNull(objKIHONCK.Item("t3_J0001")) Then

                        Else
                            kihonckarr(20) = objKIHONCK.Item("t3_J0001")
                        End If
                        If IsDBNull(objKIHONCK.Item("t3_J0011")) Then

                        Else
                            kihonckarr(21) = objKIHONCK.Item("t3_J0011")
                        End If
                        If IsDBNull(objKIHONCK.Item("t3_J0012")) Then

                        Else
                            kihonckarr(22) = objKIHONCK.Item("t3_J0012")
                        End If
                        If IsDBNull(objKIHONCK.Item("t3_J0013")) Then

                        Else
                            kihonckarr(23) = objKIHONCK.Item("t3_J0013")
                        End If
                        If IsDBNull(objKIHONCK.Item("t3_J0014")) Then

                        Else
                            kihonckarr(24) = objKIHONCK.Item("t3_J0014")
                        End If
                        If IsDBNull(objKIHONCK.Item("t3_J0015")) Then

                        Else
                            kihonckarr(25) = objKIHONCK.Item("t3_J0015")
                        End If
                        If IsDBNull(objKIHONCK.Item("t3_J0016")) Then

                        Else
                            kihonckarr(26) = objKIHONCK.Item("t3_J0016")
                        End If
                        If IsDBNull(objKIHONCK.Item("t3_J0017")) Then

                        Else
                            kihonckarr(27) = objKIHONCK.Item("t3_J0017")
                        End If
                        If IsDBNull(objKIHONCK.Item("t3_J0018")) Then

                        Else
                            kihonckarr(28) = objKIHONCK.Item("t3_J0018")
                        End If
                        If IsDBNull(objKIHONCK.Item("t3_J0019")) Then

                        Else
                            kihonckarr(29) = objKIHONCK.Item("t3_J0019")
                        End If
                        ' Alias t4 fills slots 30 to 39.
                        If IsDBNull(objKIHONCK.Item("t4_J0001")) Then

                        Else
                            kihonckarr(30) = objKIHONCK.Item("t4_J0001")
                        End If
                        If IsDBNull(objKIHONCK.Item("t4_J0011")) Then

                        Else
                            kihonckarr(31) = objKIHONCK.Item("t4_J0011")
                        End If
                        If IsDBNull(objKIHONCK.Item("t4_J0012")) Then

                        Else
                            kihonckarr(32) = objKIHONCK.Item("t4_J0012")
                        End If
                        If IsDBNull(objKIHONCK.Item("t4_J0013")) Then

                        Else
                            kihonckarr(33) = objKIHONCK.Item("t4_J0013")
                        End If
                        If IsDBNull(objKIHONCK.Item("t4_J0014")) Then

                        Else
                            kihonckarr(34) = objKIHONCK.Item("t4_J0014")
                        End If
                        If IsDBNull(objKIHONCK.Item("t4_J0015")) Then

                        Else
                            kihonckarr(35) = objKIHONCK.Item("t4_J0015")
                        End If
                        If IsDBNull(objKIHONCK.Item("t4_J0016")) Then

                        Else
                            kihonckarr(36) = objKIHONCK.Item("t4_J0016")
                        End If
                        If IsDBNull(objKIHONCK.Item("t4_J0017")) Then

                        Else
                            kihonckarr(37) = objKIHONCK.Item("t4_J0017")
                        End If
                        If IsDBNull(objKIHONCK.Item("t4_J0018")) Then

                        Else
                            kihonckarr(38) = objKIHONCK.Item("t4_J0018")
                        End If
                        If IsDBNull(objKIHONCK.Item("t4_J0019")) Then

                        Else
                            kihonckarr(39) = objKIHONCK.Item("t4_J0019")
                        End If
                        ' Alias t5 fills slots 40 to 49.
                        If IsDBNull(objKIHONCK.Item("t5_J0001")) Then

                        Else
                            kihonckarr(40) = objKIHONCK.Item("t5_J0001")
                        End If
                        If IsDBNull(objKIHONCK.Item("t5_J0011")) Then

                        Else
                            kihonckarr(41) = objKIHONCK.Item("t5_J0011")
                        End If
                        If IsDBNull(objKIHONCK.Item("t5_J0012")) Then

                        Else
                            kihonckarr(42) = objKIHONCK.Item("t5_J0012")
                        End If
                        If IsDBNull(objKIHONCK.Item("t5_J0013")) Then

                        Else
                            kihonckarr(43) = objKIHONCK.Item("t5_J0013")
                        End If
                        If IsDBNull(objKIHONCK.Item("t5_J0014")) Then

                        Else
                            kihonckarr(44) = objKIHONCK.Item("t5_J0014")
                        End If
                        If IsDBNull(objKIHONCK.Item("t5_J0015")) Then

                        Else
                            kihonckarr(45) = objKIHONCK.Item("t5_J0015")
                        End If
                        If IsDBNull(objKIHONCK.Item("t5_J0016")) Then

                        Else
                            kihonckarr(46) = objKIHONCK.Item("t5_J0016")
                        End If
                        If IsDBNull(objKIHONCK.Item("t5_J0017")) Then

                        Else
                            kihonckarr(47) = objKIHONCK.Item("t5_J0017")
                        End If
                        If IsDBNull(objKIHONCK.Item("t5_J0018")) Then

                        Else
                            kihonckarr(48) = objKIHONCK.Item("t5_J0018")
                        End If
                        If IsDBNull(objKIHONCK.Item("t5_J0019")) Then

                        Else
                            kihonckarr(49) = objKIHONCK.Item("t5_J0019")
                        End If
                        ' Alias t6 fills slots 50 to 59.
                        If IsDBNull(objKIHONCK.Item("t6_J0001")) Then

                        Else
                            kihonckarr(50) = objKIHONCK.Item("t6_J0001")
                        End If
                        If IsDBNull(objKIHONCK.Item("t6_J0011")) Then

                        Else
                            kihonckarr(51) = objKIHONCK.Item("t6_J0011")
                        End If
                        If IsDBNull(objKIHONCK.Item("t6_J0012")) Then

                        Else
                            kihonckarr(52) = objKIHONCK.Item("t6_J0012")
                        End If
                        If IsDBNull(objKIHONCK.Item("t6_J0013")) Then

                        Else
                            kihonckarr(53) = objKIHONCK.Item("t6_J0013")
                        End If
                        If IsDBNull(objKIHONCK.Item("t6_J0014")) Then

                        Else
                            kihonckarr(54) = objKIHONCK.Item("t6_J0014")
                        End If
                        If IsDBNull(objKIHONCK.Item("t6_J0015")) Then

                        Else
                            kihonckarr(55) = objKIHONCK.Item("t6_J0015")
                        End If
                        If IsDBNull(objKIHONCK.Item("t6_J0016")) Then

                        Else
                            kihonckarr(56) = objKIHONCK.Item("t6_J0016")
                        End If
                        If IsDBNull(objKIHONCK.Item("t6_J0017")) Then

                        Else
                            kihonckarr(57) = objKIHONCK.Item("t6_J0017")
                        End If
                        If IsDBNull(objKIHONCK.Item("t6_J0018")) Then

                        Else
                            kihonckarr(58) = objKIHONCK.Item("t6_J0018")
                        End If
                        If IsDBNull(objKIHONCK.Item("t6_J0019")) Then

                        Else
                            kihonckarr(59) = objKIHONCK.Item("t6_J0019")
                        End If
                    End If

                    ' The locals unpack the array by group: strtN_Jxxxx is slot (N-1)*10 plus the
                    ' column offset, so strt5_J0013 is slot 43. Each group below reads only its
                    ' own locals, so a wrong index here moves values into another group's fields
                    ' without raising any error.
                    Dim strt1_J0001 As String = kihonckarr(0)
                    Dim strt2_J0001 As String = kihonckarr(10)
                    Dim strt3_J0001 As String = kihonckarr(20)
                    Dim strt4_J0001 As String = kihonckarr(30)
                    Dim strt5_J0001 As String = kihonckarr(40)
                    Dim strt6_J0001 As String = kihonckarr(50)

                    Dim strt1_J0011 As String = kihonckarr(1)
                    Dim strt2_J0011 As String = kihonckarr(11)
                    Dim strt3_J0011 As String = kihonckarr(21)
                    Dim strt4_J0011 As String = kihonckarr(31)
                    Dim strt5_J0011 As String = kihonckarr(41)
                    Dim strt6_J0011 As String = kihonckarr(51)

                    Dim strt1_J0012 As String = kihonckarr(2)
                    Dim strt2_J0012 As String = kihonckarr(12)
                    Dim strt3_J0012 As String = kihonckarr(22)
                    Dim strt4_J0012 As String = kihonckarr(32)
                    Dim strt5_J0012 As String = kihonckarr(42)
                    Dim strt6_J0012 As String = kihonckarr(52)

                    Dim strt1_J0013 As String = kihonckarr(3)
                    Dim strt2_J0013 As String = kihonckarr(13)
                    Dim strt3_J0013 As String = kihonckarr(23)
                    Dim strt4_J0013 As String = kihonckarr(33)
                    Dim strt5_J0013 As String = kihonckarr(43)
                    Dim strt6_J0013 As String = kihonckarr(53)

                    Dim strt1_J0014 As String = kihonckarr(4)
                    Dim strt2_J0014 As String = kihonckarr(14)
                    Dim strt3_J0014 As String = kihonckarr(24)
                    Dim strt4_J0014 As String = kihonckarr(34)
                    Dim strt5_J0014 As String = kihonckarr(44)
                    Dim strt6_J0014 As String = kihonckarr(54)

                    Dim strt1_J0015 As String = kihonckarr(5)
                    Dim strt2_J0015 As String = kihonckarr(15)
                    Dim strt3_J0015 As String = kihonckarr(25)
                    Dim strt4_J0015 As String = kihonckarr(35)
                    Dim strt5_J0015 As String = kihonckarr(45)
                    Dim strt6_J0015 As String = kihonckarr(55)

                    Dim strt1_J0016 As String = kihonckarr(6)
                    Dim strt2_J0016 As String = kihonckarr(16)
                    Dim strt3_J0016 As String = kihonckarr(26)
                    Dim strt4_J0016 As String = kihonckarr(36)
                    Dim strt5_J0016 As String = kihonckarr(46)
                    Dim strt6_J0016 As String = kihonckarr(56)

                    Dim strt1_J0017 As String = kihonckarr(7)
                    Dim strt2_J0017 As String = kihonckarr(17)
                    Dim strt3_J0017 As String = kihonckarr(27)
                    Dim strt4_J0017 As String = kihonckarr(37)
                    Dim strt5_J0017 As String = kihonckarr(47)
                    Dim strt6_J0017 As String = kihonckarr(57)

                    Dim strt1_J0018 As String = kihonckarr(8)
                    Dim strt2_J0018 As String = kihonckarr(18)
                    Dim strt3_J0018 As String = kihonckarr(28)
                    Dim strt4_J0018 As String = kihonckarr(38)
                    Dim strt5_J0018 As String = kihonckarr(48)
                    Dim strt6_J0018 As String = kihonckarr(58)

                    Dim strt1_J0019 As String = kihonckarr(9)
                    Dim strt2_J0019 As String = kihonckarr(19)
                    Dim strt3_J0019 As String = kihonckarr(29)
                    Dim strt4_J0019 As String = kihonckarr(39)
                    Dim strt5_J0019 As String = kihonckarr(49)
                    Dim strt6_J0019 As String = kihonckarr(59)

                    '件数の取得
                    OUTCNT = OUTCNT + 1

                    'レコード拡張
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    '年度 端数処理あり 
                    JISYFDW(0, OUTCNT) = DateTime.Parse(objAdoKIHON02.Item("tb1_NENDO")).ToString("yy")
                    '都道府県番号 端数処理あり
                    JISYFDW(1, OUTCNT) = Val(objAdoKIHON02.Item("tb1_TCD")).ToString("00")
                    '個別保険者番号 端数処理あり
                    JISYFDW(2, OUTCNT) = Val(objAdoKIHON02.Item("tb1_HCD")).ToString("000")

                    '調査対象年度表（保険者別　単年度）  保険者区分  /  単年度計   
                    JISYFDW(3, OUTCNT) = ID_CYUMONKUBUN

                    '作成年月日 システム日付 "yyMMdd" 
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")

                    '保険者区分 今回追加
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & objAdoKIHON02.Item("tb1_HCD") & " and TCD=" & objAdoKIHON02.Item("tb1_TCD"))).ToString("0")

                    'ｸﾘｯﾌﾟ区分 スペース 
                    JISYFDW(6, OUTCNT) = Space(84)

                    ' Fields 47 and 77 to 84 hold the base DIV 28 row. J0001 is padded with spaces
                    ' until LenB reports 10: if LenB gives 6, four spaces are added, and a value
                    ' already at 10 or more is kept whole, not cut. OUTCNT and the resized array
                    ' are updated before these conversions run. An exception on any field
                    ' therefore leaves a counted, partly filled record behind when the Catch
                    ' rethrows.
                    JISYFDW(47, OUTCNT) = If(LenB(objAdoKIHON02.Item("tb1_J0001")) < 10, objAdoKIHON02.Item("tb1_J0001") & Space(10 - LenB(objAdoKIHON02.Item("tb1_J0001"))), objAdoKIHON02.Item("tb1_J0001"))
                    ' Numbers become a sign character plus 12 digits: "0" for zero or positive,
                    ' "-" for negative, then the absolute value with leading zeros. So 1234 gives
                    ' "0000000001234" and -56 gives "-000000000056". The zero-digit format sets a
                    ' minimum width, not a maximum, so a value above 12 digits widens the field.
                    ' Any fraction is rounded off by the format. A DBNull or non-numeric value
                    ' raises in the comparison or in Decimal.Parse.
                    JISYFDW(77, OUTCNT) = If(objAdoKIHON02.Item("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(objAdoKIHON02.Item("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objAdoKIHON02.Item("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(objAdoKIHON02.Item("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(objAdoKIHON02.Item("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objAdoKIHON02.Item("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(objAdoKIHON02.Item("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(objAdoKIHON02.Item("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objAdoKIHON02.Item("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(objAdoKIHON02.Item("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(objAdoKIHON02.Item("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objAdoKIHON02.Item("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(objAdoKIHON02.Item("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(objAdoKIHON02.Item("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objAdoKIHON02.Item("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 alone is multiplied by 100000 before formatting, so five decimal
                    ' places are kept as whole digits: 0.12345 becomes 12345 and prints as
                    ' "0000000012345". The sign test still uses the unscaled value, which has the
                    ' same sign.
                    JISYFDW(82, OUTCNT) = If(objAdoKIHON02.Item("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(objAdoKIHON02.Item("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objAdoKIHON02.Item("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(objAdoKIHON02.Item("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(objAdoKIHON02.Item("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objAdoKIHON02.Item("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(objAdoKIHON02.Item("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(objAdoKIHON02.Item("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objAdoKIHON02.Item("tb1_J0019"))).ToString("000000000000"))

                    ' Fields 48 and 85 to 92 come from the DIV 29 row, group 1. These values are
                    ' strings, so the >= 0 test and the multiplication first convert the text to a
                    ' number. A slot still holding "0" prints as "0000000000000", and text that is
                    ' not a number raises.
                    JISYFDW(48, OUTCNT) = If(LenB(strt1_J0001) < 10, strt1_J0001 & Space(10 - LenB(strt1_J0001)), strt1_J0001)
                    JISYFDW(85, OUTCNT) = If(strt1_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(strt1_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt1_J0011)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(strt1_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(strt1_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt1_J0012)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(strt1_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(strt1_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt1_J0013)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(strt1_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(strt1_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt1_J0014)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(strt1_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(strt1_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt1_J0015)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(strt1_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(strt1_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt1_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(strt1_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(strt1_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt1_J0018)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(strt1_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(strt1_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt1_J0019)).ToString("000000000000"))

                    ' Each later group N moves the text field to 47+N and the eight numbers to
                    ' 77+8N through 84+8N. Group 2 therefore uses 49 and 93 to 100, always in the
                    ' order J0011 to J0015, J0017 scaled, J0018, J0019.
                    JISYFDW(49, OUTCNT) = If(LenB(strt2_J0001) < 10, strt2_J0001 & Space(10 - LenB(strt2_J0001)), strt2_J0001)
                    JISYFDW(93, OUTCNT) = If(strt2_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(strt2_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt2_J0011)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(strt2_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(strt2_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt2_J0012)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(strt2_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(strt2_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt2_J0013)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(strt2_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(strt2_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt2_J0014)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(strt2_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(strt2_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt2_J0015)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(strt2_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(strt2_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt2_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(strt2_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(strt2_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt2_J0018)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(strt2_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(strt2_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt2_J0019)).ToString("000000000000"))

                    ' Group 3, from DIV 31: field 50 and fields 101 to 108.
                    JISYFDW(50, OUTCNT) = If(LenB(strt3_J0001) < 10, strt3_J0001 & Space(10 - LenB(strt3_J0001)), strt3_J0001)
                    JISYFDW(101, OUTCNT) = If(strt3_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(strt3_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt3_J0011)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(strt3_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(strt3_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt3_J0012)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(strt3_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(strt3_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt3_J0013)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(strt3_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(strt3_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt3_J0014)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(strt3_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(strt3_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt3_J0015)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(strt3_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(strt3_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt3_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(strt3_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(strt3_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt3_J0018)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(strt3_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(strt3_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt3_J0019)).ToString("000000000000"))

                    ' Group 4, from DIV 32: 47+4 = 51 and 77+32 = 109 through 116.
                    JISYFDW(51, OUTCNT) = If(LenB(strt4_J0001) < 10, strt4_J0001 & Space(10 - LenB(strt4_J0001)), strt4_J0001)
                    JISYFDW(109, OUTCNT) = If(strt4_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(strt4_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt4_J0011)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(strt4_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(strt4_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt4_J0012)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(strt4_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(strt4_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt4_J0013)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(strt4_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(strt4_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt4_J0014)).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(strt4_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(strt4_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt4_J0015)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(strt4_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(strt4_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt4_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(strt4_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(strt4_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt4_J0018)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(strt4_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(strt4_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt4_J0019)).ToString("000000000000"))

                    ' Group 5, from DIV 33: field 52 and fields 117 to 124.
                    JISYFDW(52, OUTCNT) = If(LenB(strt5_J0001) < 10, strt5_J0001 & Space(10 - LenB(strt5_J0001)), strt5_J0001)
                    JISYFDW(117, OUTCNT) = If(strt5_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(strt5_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt5_J0011)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(strt5_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(strt5_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt5_J0012)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(strt5_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(strt5_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt5_J0013)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(strt5_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(strt5_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt5_J0014)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(strt5_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(strt5_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt5_J0015)).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(strt5_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(strt5_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt5_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(strt5_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(strt5_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt5_J0018)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(strt5_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(strt5_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt5_J0019)).ToString("000000000000"))

                    ' Group 6, from DIV 34: field 53 and fields 125 to 132.
                    JISYFDW(53, OUTCNT) = If(LenB(strt6_J0001) < 10, strt6_J0001 & Space(10 - LenB(strt6_J0001)), strt6_J0001)
                    JISYFDW(125, OUTCNT) = If(strt6_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(strt6_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt6_J0011)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(strt6_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(strt6_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt6_J0012)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(strt6_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(strt6_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt6_J0013)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(strt6_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(strt6_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt6_J0014)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(strt6_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(strt6_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt6_J0015)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(strt6_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(strt6_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt6_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(strt6_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(strt6_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt6_J0018)).ToString("000000000000"))
                    ' Index 132 is the highest one written. Indexes 7 to 46, 54 to 76 and 133 to
                    ' 200 are not assigned by this method and stay at their default value in a new
                    ' record.
                    JISYFDW(132, OUTCNT) = If(strt6_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(strt6_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strt6_J0019)).ToString("000000000000"))

                End While
            End If
        Catch ex As Exception
            ' The new exception carries the method name in its message and the original as
            ' InnerException. The Finally still runs, so both readers are disposed before the
            ' caller sees it. Records appended before the failure remain in JISYFDW and are
            ' counted in OUTCNT.
            Throw New Exception("DJOY08022F07 " & ex.Message, ex)
        Finally
            ' Only the last inner reader can still be open here, since each earlier one was
            ' disposed at the top of its loop pass. The Nothing checks cover a failure before
            ' either query ran.
            If objKIHONCK IsNot Nothing Then objKIHONCK.Dispose()
            If objAdoKIHON02 IsNot Nothing Then
                objAdoKIHON02.Dispose()
            End If
        End Try
        ' Reached only after the Try block finishes normally, including the case with no base
        ' rows.
        DJOY08022F07 = True
        Exit Function
    End Function
End Class
