' Builds fixed-width output records from the DIV 28 rows of JISY08F31B and appends each one as a
' new column of the class-level JISYFDW array. DJOY07036F07 first selects base rows for a range of
' years and a prefecture, optionally narrowed to one insurer. It keeps only insurers that exist in
' 保険者マスタ, whose 報告マスタ J_FPD is 1 and whose HCD is not 901 to 914. For each base row, a second
' query fetches the DIV 29 to 34 rows with the same NENDO, TCD and HCD as one six-way self-join.
' The base row and the six related rows fill a header and seven blocks, each a 10-wide count and
' eight signed 13-character amounts. OUTCNT and JISYFDW live outside this method, so records pile
' up behind those written by earlier calls.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    '*****************************************************************************
    '*　機能：支払基金抽出
    '*
    '*　戻値：True  : 組み立てたレコードをWrite
    '*　　　　False : データ無し
    '*****************************************************************************
    Public Function DJOY07036F07(ByVal g開始年度 As String _
                                           , ByVal g終了年度 As String _
                                           , ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String _
                                           , ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String _
                                            ) As Boolean

        ' Reader over the base DIV 28 rows. It stays open for the whole loop and is disposed only
        ' in Finally.
        Dim rs_tb1 As OdbcDataReader = Nothing
        ' Reader for the six-way join of the current base row. It is replaced on every pass, so at
        ' most two readers are open at once.
        Dim rs_tb1_2 As OdbcDataReader = Nothing

        ' Despite its name, WHERESTR holds the whole first query, SELECT list included.
        Dim WHERESTR As String = ""
        ' Rebuilt from empty for each base row, because its WHERE clause embeds that row's NENDO,
        ' TCD and HCD.
        Dim SELECTSTR As String = ""

        ' Every alias carries the tb1_ prefix, so the loop reads base-row columns by names such as
        ' tb1_J0011, which stay apart from the t1_ to t6_ names of the second query.
        WHERESTR = "Select " _
                  & " tb1.NENDO As tb1_NENDO" _
                  & ", tb1.TCD As tb1_TCD" _
                  & ", tb1.HCD As tb1_HCD" _
                  & ", tb1.J0001 As tb1_J0001" _
                  & ", tb1.J0011 As tb1_J0011" _
                  & ", tb1.J0012 As tb1_J0012" _
                  & ", tb1.J0013 As tb1_J0013" _
                  & ", tb1.J0014 As tb1_J0014" _
                  & ", tb1.J0015 As tb1_J0015" _
                  & ", tb1.J0017 As tb1_J0017" _
                  & ", tb1.J0018 As tb1_J0018" _
                  & ", tb1.J0019 As tb1_J0019" _
                  & ", tb1.NENDO  As tb1_NENDO " _
                  & ", tb1.TCD  As tb1_TCD " _
                  & ", tb1.HCD  As tb1_HCD " _
                  & " from JISY08F31B As tb1 "

        ' An empty insurer number selects every qualifying insurer of the prefecture. Any other
        ' value takes the Else branch, which adds an exact HCD match.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The years go in as quoted text with each single quote doubled, so O'X becomes
            ' 'O''X'. The prefecture passes through Val, so only a number reaches the SQL:
            ' Val("13") gives 13 and Val("") gives 0. The J_FPD subquery must yield exactly 1.
            ' When 報告マスタ has no row, it yields NULL, the comparison is not true and the row is
            ' dropped. Standard SQL treats more than one row from a scalar subquery as an error.
            WHERESTR += " where " _
                        & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                        & "  and " _
                        & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                        & "  and " _
                        & "  tb1.DIV=28" _
                        & " and " _
                        & "  EXISTS(" _
                        & "SELECT" _
                        & " HCD" _
                        & " FROM 保険者マスタ" _
                        & " WHERE" _
                        & " HCD =  tb1.HCD" _
                        & " and" _
                        & " TCD=tb1.TCD" _
                        & ")" _
                        & " " _
                        & " and " _
                        & "  (select J_FPD" _
                        & " from" _
                        & " 報告マスタ" _
                        & " where" _
                        & " TCD=tb1.TCD" _
                        & "  " _
                        & " and" _
                        & "   HCD=tb1.HCD" _
                        & ")=1" _
                        & " and " _
                        & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and" _
                        & " tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"


        Else
            ' Same filter as the branch above plus tb1.HCD = Val(insurer): "012" becomes 12, and
            ' nonnumeric text becomes 0. Any change to one branch's conditions has to be made in
            ' the other as well.
            WHERESTR += " where " _
                         & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                         & "  and " _
                         & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                         & "   and " _
                         & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString _
                         & "   and " _
                         & "  tb1.DIV=28" _
                         & " and " _
                         & "  EXISTS(" _
                         & "SELECT" _
                         & " HCD" _
                         & " FROM 保険者マスタ" _
                         & " WHERE" _
                         & " HCD =  tb1.HCD" _
                         & " and" _
                         & " TCD=tb1.TCD" _
                         & ")" _
                         & " " _
                         & " and " _
                         & "  (select J_FPD" _
                         & " from" _
                         & " 報告マスタ" _
                         & " where" _
                         & " TCD=tb1.TCD" _
                         & "  " _
                         & " and" _
                         & "   HCD=tb1.HCD" _
                         & ")=1" _
                         & " and " _
                         & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and" _
                         & " tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If

        ' The Catch rethrows and the result is set to True after the Try block. A normal return is
        ' therefore True even when no base row matched, and a failure leaves by exception instead
        ' of returning False.
        DJOY07036F07 = False

        ' A failure anywhere below, including a bad amount conversion, is rewrapped in the Catch.
        ' The readers are released in Finally either way.
        Try

            ' The SQL has no ORDER BY, so records are appended in whatever order the database
            ' returns the base rows.
            rs_tb1 = dbj.ExecuteSql2(WHERESTR)

            '全レコードのループ
            Do Until rs_tb1.HasRows = False
                ' HasRows stays True once the result has any row, so the loop actually ends here
                ' when Read returns False. With no rows, the Do Until test fails at once and
                ' nothing is appended.
                If rs_tb1.Read = False Then
                    ' Leaves the loop after the last base row. Control then goes through Finally
                    ' and the result is set to True.
                    Exit Do
                End If

                ' NENDO is read as a Date and written back into the second query as four-digit
                ' year, month and day. The slash in a .NET custom format is the current culture's
                ' date separator.
                Dim sNENDO As Date = rs_tb1.Item("tb1_NENDO")
                ' 請求書名称マスタの読込み
                SELECTSTR = ""
                ' Nine columns from each of six aliases, named t1_ to t6_ plus the column, give 54
                ' values. Later they land in BUF1 slots 0 to 53.
                SELECTSTR = SELECTSTR & "SELECT" _
                                       & " t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019," _
                                       & "t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019," _
                                       & "t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019," _
                                       & "t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019," _
                                       & "t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019," _
                                       & "t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"

                ' Six copies of the same table. They are joined only through the equality
                ' conditions in the WHERE clause that follows.
                SELECTSTR = SELECTSTR _
                                 & " FROM" _
                                 & " JISY08F31B As t1,JISY08F31B As t2,JISY08F31B As t3,JISY08F31B As t4,JISY08F31B As t5,JISY08F31B As t6"

                ' Every alias is tied to t1 on NENDO, TCD and HCD, and t1 is pinned to the current
                ' base row. TCD and HCD are inserted unquoted, exactly as the reader returns them.
                SELECTSTR = SELECTSTR _
                                 & " WHERE" _
                                 & " t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND" _
                                 & " t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND" _
                                 & " t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND" _
                                 & " t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND" _
                                 & " t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND" _
                                 & "  t1.NENDO='" & sNENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & rs_tb1.Item("tb1_TCD") _
                                 & " AND t1.HCD=" & rs_tb1.Item("tb1_HCD")

                ' The database evaluates 01+28 as 29, so alias tN is fixed to DIV 28+N. For
                ' example, t1 is DIV 29 and t6 is DIV 34.
                SELECTSTR = SELECTSTR _
                            & " AND" _
                            & " t1.DIV=01+28 AND t2.DIV=02+28 AND t3.DIV=03+28 AND t4.DIV=04+28 AND t5.DIV=05+28 AND t6.DIV=06+28"

                ' Disposes the previous pass's reader before replacing it. The last one is
                ' disposed in Finally.
                If rs_tb1_2 IsNot Nothing Then rs_tb1_2.Dispose()
                ' A second reader is opened while rs_tb1 is still positioned on the current base
                ' row, whose TCD and HCD are read again further down.
                rs_tb1_2 = dbj.ExecuteSql2(SELECTSTR)


                ' Indices 0 to 54. Column position p of alias tN goes to slot 9*(N-1)+p, with p =
                ' 0 for J0001, 1 to 5 for J0011 to J0015, 6 for J0017, 7 for J0018 and 8 for
                ' J0019. For example, t4_J0013 goes to 27+3 = 30. Slot 54 is never written.
                Dim BUF1(54) As String
                ' The list leaves out the J0001 slots 0, 9, 18, 27, 36 and 45, the J0017 slots 6,
                ' 15, 24, 33, 42 and 51, and slot 54. Those start as Nothing, not "0", when no row
                ' comes back or the column is NULL.
                For Each k0 As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                    ' A "0" default formats later as 0000000000000.
                    BUF1(k0) = "0"
                Next

                ' Only the first row is read. The six-way join is an inner join. If any of DIV 29
                ' to 34 is missing for this year, prefecture and insurer, no row comes back and
                ' every BUF1 amount slot stays "0". A NULL column leaves its own slot at "0" in
                ' the same way, and such an amount is written as zero.
                If rs_tb1_2.HasRows = True AndAlso rs_tb1_2.Read() Then

                    ' Slots 0 to 8 come from t1, the DIV 29 row. Each non-NULL value is converted
                    ' to text as it is stored in the String array.
                    If IsDBNull(rs_tb1_2.Item("t1_J0001")) = False Then
                        BUF1(0) = rs_tb1_2.Item("t1_J0001")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t1_J0011")) = False Then
                        BUF1(1) = rs_tb1_2.Item("t1_J0011")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t1_J0012")) = False Then
                        BUF1(2) = rs_tb1_2.Item("t1_J0012")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t1_J0013")) = False Then
                        BUF1(3) = rs_tb1_2.Item("t1_J0013")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t1_J0014")) = False Then
                        BUF1(4) = rs_tb1_2.Item("t1_J0014")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t1_J0015")) = False Then
                        BUF1(5) = rs_tb1_2.Item("t1_J0015")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t1_J0017")) = False Then
                        BUF1(6) = rs_tb1_2.Item("t1_J0017")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t1_J0018")) = False Then
                        BUF1(7) = rs_tb1_2.Item("t1_J0018")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t1_J0019")) = False Then
                        BUF1(8) = rs_tb1_2.Item("t1_J0019")
                    End If
                    ' Slots 9 to 17 come from t2, the DIV 30 row.
                    If IsDBNull(rs_tb1_2.Item("t2_J0001")) = False Then
                        BUF1(9) = rs_tb1_2.Item("t2_J0001")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t2_J0011")) = False Then
                        BUF1(10) = rs_tb1_2.Item("t2_J0011")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t2_J0012")) = False Then
                        BUF1(11) = rs_tb1_2.Item("t2_J0012")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t2_J0013")) = False Then
                        BUF1(12) = rs_tb1_2.Item("t2_J0013")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t2_J0014")) = False Then
                        BUF1(13) = rs_tb1_2.Item("t2_J0014")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t2_J0015")) = False Then
                        BUF1(14) = rs_tb1_2.Item("t2_J0015")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t2_J0017")) = False Then
                        BUF1(15) = rs_tb1_2.Item("t2_J0017")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t2_J0018")) = False Then
                        BUF1(16) = rs_tb1_2.Item("t2_J0018")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t2_J0019")) = False Then
                        BUF1(17) = rs_tb1_2.Item("t2_J0019")
                    End If
                    ' Slots 18 to 26 come from t3, the DIV 31 row.
                    If IsDBNull(rs_tb1_2.Item("t3_J0001")) = False Then
                        BUF1(18) = rs_tb1_2.Item("t3_J0001")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t3_J0011")) = False Then
                        BUF1(19) = rs_tb1_2.Item("t3_J0011")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t3_J0012")) = False Then
                        BUF1(20) = rs_tb1_2.Item("t3_J0012")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t3_J0013")) = False Then
                        BUF1(21) = rs_tb1_2.Item("t3_J0013")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t3_J0014")) = False Then
                        BUF1(22) = rs_tb1_2.Item("t3_J0014")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t3_J0015")) = False Then
                        BUF1(23) = rs_tb1_2.Item("t3_J0015")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t3_J0017")) = False Then
                        BUF1(24) = rs_tb1_2.Item("t3_J0017")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t3_J0018")) = False Then
                        BUF1(25) = rs_tb1_2.Item("t3_J0018")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t3_J0019")) = False Then
                        BUF1(26) = rs_tb1_2.Item("t3_J0019")
                    End If
                    ' Slots 27 to 35 come from t4, the DIV 32 row.
                    If IsDBNull(rs_tb1_2.Item("t4_J0001")) = False Then
                        BUF1(27) = rs_tb1_2.Item("t4_J0001")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t4_J0011")) = False Then
                        BUF1(28) = rs_tb1_2.Item("t4_J0011")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t4_J0012")) = False Then
                        BUF1(29) = rs_tb1_2.Item("t4_J0012")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t4_J0013")) = False Then
                        BUF1(30) = rs_tb1_2.Item("t4_J0013")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t4_J0014")) = False Then
                        BUF1(31) = rs_tb1_2.Item("t4_J0014")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t4_J0015")) = False Then
                        BUF1(32) = rs_tb1_2.Item("t4_J0015")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t4_J0017")) = False Then
                        BUF1(33) = rs_tb1_2.Item("t4_J0017")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t4_J0018")) = False Then
                        BUF1(34) = rs_tb1_2.Item("t4_J0018")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t4_J0019")) = False Then
                        BUF1(35) = rs_tb1_2.Item("t4_J0019")
                    End If
                    ' Slots 36 to 44 come from t5, the DIV 33 row.
                    If IsDBNull(rs_tb1_2.Item("t5_J0001")) = False Then
                        BUF1(36) = rs_tb1_2.Item("t5_J0001")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t5_J0011")) = False Then
                        BUF1(37) = rs_tb1_2.Item("t5_J0011")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t5_J0012")) = False Then
                        BUF1(38) = rs_tb1_2.Item("t5_J0012")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t5_J0013")) = False Then
                        BUF1(39) = rs_tb1_2.Item("t5_J0013")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t5_J0014")) = False Then
                        BUF1(40) = rs_tb1_2.Item("t5_J0014")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t5_J0015")) = False Then
                        BUF1(41) = rs_tb1_2.Item("t5_J0015")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t5_J0017")) = False Then
                        BUF1(42) = rs_tb1_2.Item("t5_J0017")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t5_J0018")) = False Then
                        BUF1(43) = rs_tb1_2.Item("t5_J0018")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t5_J0019")) = False Then
                        BUF1(44) = rs_tb1_2.Item("t5_J0019")
                    End If
                    ' Slots 45 to 53 come from t6, the DIV 34 row.
                    If IsDBNull(rs_tb1_2.Item("t6_J0001")) = False Then
                        BUF1(45) = rs_tb1_2.Item("t6_J0001")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t6_J0011")) = False Then
                        BUF1(46) = rs_tb1_2.Item("t6_J0011")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t6_J0012")) = False Then
                        BUF1(47) = rs_tb1_2.Item("t6_J0012")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t6_J0013")) = False Then
                        BUF1(48) = rs_tb1_2.Item("t6_J0013")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t6_J0014")) = False Then
                        BUF1(49) = rs_tb1_2.Item("t6_J0014")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t6_J0015")) = False Then
                        BUF1(50) = rs_tb1_2.Item("t6_J0015")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t6_J0017")) = False Then
                        BUF1(51) = rs_tb1_2.Item("t6_J0017")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t6_J0018")) = False Then
                        BUF1(52) = rs_tb1_2.Item("t6_J0018")
                    End If
                    If IsDBNull(rs_tb1_2.Item("t6_J0019")) = False Then
                        BUF1(53) = rs_tb1_2.Item("t6_J0019")
                    End If

                End If

                ' The suffix _N is the alias number, not the output block. sJ0001_1 is the DIV 29
                ' value and feeds block 2. Each local equals BUF1(9*(N-1)+p), so sJ0013_4 =
                ' BUF1(30).
                Dim sJ0001_1 As String = BUF1(0)
                Dim sJ0001_2 As String = BUF1(9)
                Dim sJ0001_3 As String = BUF1(18)
                Dim sJ0001_4 As String = BUF1(27)
                Dim sJ0001_5 As String = BUF1(36)
                Dim sJ0001_6 As String = BUF1(45)
                Dim sJ0011_1 As String = BUF1(1)
                Dim sJ0011_2 As String = BUF1(10)
                Dim sJ0011_3 As String = BUF1(19)
                Dim sJ0011_4 As String = BUF1(28)
                Dim sJ0011_5 As String = BUF1(37)
                Dim sJ0011_6 As String = BUF1(46)
                Dim sJ0012_1 As String = BUF1(2)
                Dim sJ0012_2 As String = BUF1(11)
                Dim sJ0012_3 As String = BUF1(20)
                Dim sJ0012_4 As String = BUF1(29)
                Dim sJ0012_5 As String = BUF1(38)
                Dim sJ0012_6 As String = BUF1(47)
                Dim sJ0013_1 As String = BUF1(3)
                Dim sJ0013_2 As String = BUF1(12)
                Dim sJ0013_3 As String = BUF1(21)
                Dim sJ0013_4 As String = BUF1(30)
                Dim sJ0013_5 As String = BUF1(39)
                Dim sJ0013_6 As String = BUF1(48)
                Dim sJ0014_1 As String = BUF1(4)
                Dim sJ0014_2 As String = BUF1(13)
                Dim sJ0014_3 As String = BUF1(22)
                Dim sJ0014_4 As String = BUF1(31)
                Dim sJ0014_5 As String = BUF1(40)
                Dim sJ0014_6 As String = BUF1(49)
                Dim sJ0015_1 As String = BUF1(5)
                Dim sJ0015_2 As String = BUF1(14)
                Dim sJ0015_3 As String = BUF1(23)
                Dim sJ0015_4 As String = BUF1(32)
                Dim sJ0015_5 As String = BUF1(41)
                Dim sJ0015_6 As String = BUF1(50)
                Dim sJ0017_1 As String = BUF1(6)
                Dim sJ0017_2 As String = BUF1(15)
                Dim sJ0017_3 As String = BUF1(24)
                Dim sJ0017_4 As String = BUF1(33)
                Dim sJ0017_5 As String = BUF1(42)
                Dim sJ0017_6 As String = BUF1(51)
                Dim sJ0018_1 As String = BUF1(7)
                Dim sJ0018_2 As String = BUF1(16)
                Dim sJ0018_3 As String = BUF1(25)
                Dim sJ0018_4 As String = BUF1(34)
                Dim sJ0018_5 As String = BUF1(43)
                Dim sJ0018_6 As String = BUF1(52)
                Dim sJ0019_1 As String = BUF1(8)
                Dim sJ0019_2 As String = BUF1(17)
                Dim sJ0019_3 As String = BUF1(26)
                Dim sJ0019_4 As String = BUF1(35)
                Dim sJ0019_5 As String = BUF1(44)
                Dim sJ0019_6 As String = BUF1(53)

                ' OUTCNT is raised before any field is written, so the new record occupies column
                ' OUTCNT after the increment. Starting from 0, the first record lands in column 1.
                OUTCNT = OUTCNT + 1
                ' ReDim Preserve may change only the last dimension. Every record therefore has
                ' fields 0 to 200, and Preserve keeps all earlier records.
                ReDim Preserve JISYFDW(200, OUTCNT)

                ' The NENDO value is turned into text, parsed with Date.Parse and reduced to the
                ' last two digits of its year.
                JISYFDW(0, OUTCNT) = Date.Parse(rs_tb1.Item("tb1_NENDO")).ToString("yy")
                ' Format "00" pads to two digits, so TCD 5 gives "05". A longer value is not cut.
                JISYFDW(1, OUTCNT) = Val(rs_tb1.Item("tb1_TCD")).ToString("00")
                ' Format "000" pads HCD to three digits, so 7 gives "007" and 45 gives "045".
                JISYFDW(2, OUTCNT) = Val(rs_tb1.Item("tb1_HCD")).ToString("000")
                ' A fixed code, the same in every record written by this method.
                JISYFDW(3, OUTCNT) = "07"
                ' The run date as two digits each of year, month and day, six characters in all.
                JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                ' Refer2 is asked for the DIV column of 保険者マスタ for this HCD and TCD. Val turns the
                ' answer into a number, and format "0" adds no padding: 3 gives "3" and 12 gives
                ' "12". An empty or nonnumeric answer gives "0".
                JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rs_tb1.Item("tb1_HCD") & " and TCD=" & rs_tb1.Item("tb1_TCD"))).ToString("0")
                ' Field 6 is 84 spaces of filler. In each block, the count field is padded on the
                ' right with spaces when LenB reports fewer than 10, so a LenB of 3 adds 7 spaces.
                ' A value at 10 or more passes through unchanged, not cut.
                JISYFDW(6, OUTCNT) = New String(" "c, 84)
                '======================================================================
                '1 番号
                '======================================================================

                ' 人数　10バイト固定
                JISYFDW(47, OUTCNT) = If(LenB(rs_tb1.Item("tb1_J0001")) < 10, rs_tb1.Item("tb1_J0001") & New String(" "c, 10 - LenB(rs_tb1.Item("tb1_J0001"))), rs_tb1.Item("tb1_J0001"))


                '夜間加算(1)
                JISYFDW(77, OUTCNT) = If(rs_tb1.Item("tb1_J0011") >= 0, "0"c & Math.Abs(Decimal.Parse(rs_tb1.Item("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs_tb1.Item("tb1_J0011"))).ToString("000000000000"))
                ' The amounts use one rule. A value of zero or more becomes "0" plus its absolute
                ' value in 12 zero-padded digits, and a negative one becomes "-" plus the same, 13
                ' characters either way. For example, 1234 gives 0000000001234 and -56 gives
                ' -000000000056. A value with more than 12 integer digits comes out longer,
                ' because the format does not cut.
                JISYFDW(78, OUTCNT) = If(rs_tb1.Item("tb1_J0012") >= 0, "0"c & Math.Abs(Decimal.Parse(rs_tb1.Item("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs_tb1.Item("tb1_J0012"))).ToString("000000000000"))
                '夜間加算(2)
                JISYFDW(79, OUTCNT) = If(rs_tb1.Item("tb1_J0013") >= 0, "0"c & Math.Abs(Decimal.Parse(rs_tb1.Item("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs_tb1.Item("tb1_J0013"))).ToString("000000000000"))
                ' Block 1 is read straight from the DIV 28 base row through rs_tb1, so it gets
                ' none of the BUF1 "0" defaults.
                JISYFDW(80, OUTCNT) = If(rs_tb1.Item("tb1_J0014") >= 0, "0"c & Math.Abs(Decimal.Parse(rs_tb1.Item("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs_tb1.Item("tb1_J0014"))).ToString("000000000000"))
                '休日加算(1)
                JISYFDW(81, OUTCNT) = If(rs_tb1.Item("tb1_J0015") >= 0, "0"c & Math.Abs(Decimal.Parse(rs_tb1.Item("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs_tb1.Item("tb1_J0015"))).ToString("000000000000"))
                ' J0017 is multiplied by 100000 before formatting, so a value with up to five
                ' decimals becomes a whole number. For example, 0.12345 becomes 12345, giving
                ' 0000000012345, and 1.5 becomes 150000, giving 0000000150000. The sign test uses
                ' the unscaled value, which has the same sign.
                JISYFDW(82, OUTCNT) = If(rs_tb1.Item("tb1_J0017") >= 0, "0"c & Math.Abs(Decimal.Parse(rs_tb1.Item("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs_tb1.Item("tb1_J0017") * 100000)).ToString("000000000000"))
                '休日加算(2)
                JISYFDW(83, OUTCNT) = If(rs_tb1.Item("tb1_J0018") >= 0, "0"c & Math.Abs(Decimal.Parse(rs_tb1.Item("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs_tb1.Item("tb1_J0018"))).ToString("000000000000"))
                ' Block 1 fills amount fields 77 to 84. Block k uses 77+8*(k-1) to 84+8*(k-1) in
                ' the order J0011, J0012, J0013, J0014, J0015, J0017, J0018, J0019, and its count
                ' goes in field 46+k.
                JISYFDW(84, OUTCNT) = If(rs_tb1.Item("tb1_J0019") >= 0, "0"c & Math.Abs(Decimal.Parse(rs_tb1.Item("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs_tb1.Item("tb1_J0019"))).ToString("000000000000"))
                '======================================================================
                '2 番号
                '======================================================================

                ' 人数　10バイト固定
                JISYFDW(48, OUTCNT) = If(LenB(sJ0001_1) < 10, sJ0001_1 & New String(" "c, 10 - LenB(sJ0001_1)), sJ0001_1)


                '夜間加算(1)
                JISYFDW(85, OUTCNT) = If(sJ0011_1 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0011_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0011_1)).ToString("000000000000"))
                ' Block 2 takes the _1 values, that is, the DIV 29 row. Comparing these String
                ' values with 0 converts the text to a number first, so a "0" default passes the
                ' test and formats as 0000000000000.
                JISYFDW(86, OUTCNT) = If(sJ0012_1 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0012_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0012_1)).ToString("000000000000"))
                '夜間加算(2)
                JISYFDW(87, OUTCNT) = If(sJ0013_1 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0013_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0013_1)).ToString("000000000000"))
                ' Fields 85 to 92 hold the DIV 29 amounts in the same column order as block 1.
                JISYFDW(88, OUTCNT) = If(sJ0014_1 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0014_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0014_1)).ToString("000000000000"))
                '休日加算(1)
                JISYFDW(89, OUTCNT) = If(sJ0015_1 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0015_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0015_1)).ToString("000000000000"))
                ' Scaled by 100000 like field 82. This slot is not in the "0" prefill list, so its
                ' value is Nothing when no DIV 29 row was found.
                JISYFDW(90, OUTCNT) = If(sJ0017_1 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0017_1 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0017_1 * 100000)).ToString("000000000000"))
                '休日加算(2)
                JISYFDW(91, OUTCNT) = If(sJ0018_1 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0018_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0018_1)).ToString("000000000000"))
                ' Last amount of block 2. Block 3 starts at field 93.
                JISYFDW(92, OUTCNT) = If(sJ0019_1 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0019_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0019_1)).ToString("000000000000"))

                '======================================================================
                '3 番号
                '======================================================================

                ' 人数　10バイト固定
                JISYFDW(49, OUTCNT) = If(LenB(sJ0001_2) < 10, sJ0001_2 & New String(" "c, 10 - LenB(sJ0001_2)), sJ0001_2)

                '夜間加算(1)
                JISYFDW(93, OUTCNT) = If(sJ0011_2 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0011_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0011_2)).ToString("000000000000"))
                ' Block 3 takes the _2 values from the DIV 30 row and fills fields 93 to 100. Its
                ' count goes in field 49.
                JISYFDW(94, OUTCNT) = If(sJ0012_2 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0012_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0012_2)).ToString("000000000000"))
                '夜間加算(2)
                JISYFDW(95, OUTCNT) = If(sJ0013_2 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0013_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0013_2)).ToString("000000000000"))
                JISYFDW(96, OUTCNT) = If(sJ0014_2 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0014_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0014_2)).ToString("000000000000"))
                '休日加算(1)
                JISYFDW(97, OUTCNT) = If(sJ0015_2 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0015_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0015_2)).ToString("000000000000"))
                ' Field 98 holds the DIV 30 J0017 value scaled by 100000.
                JISYFDW(98, OUTCNT) = If(sJ0017_2 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0017_2 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0017_2 * 100000)).ToString("000000000000"))
                '休日加算(2)
                JISYFDW(99, OUTCNT) = If(sJ0018_2 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0018_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0018_2)).ToString("000000000000"))
                JISYFDW(100, OUTCNT) = If(sJ0019_2 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0019_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0019_2)).ToString("000000000000"))

                '======================================================================
                '4 番号
                '======================================================================

                ' 人数　10バイト固定
                JISYFDW(50, OUTCNT) = If(LenB(sJ0001_3) < 10, sJ0001_3 & New String(" "c, 10 - LenB(sJ0001_3)), sJ0001_3)

                '夜間加算(1)
                JISYFDW(101, OUTCNT) = If(sJ0011_3 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0011_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0011_3)).ToString("000000000000"))
                ' Block 4 takes the _3 values from the DIV 31 row and fills fields 101 to 108. Its
                ' count goes in field 50.
                JISYFDW(102, OUTCNT) = If(sJ0012_3 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0012_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0012_3)).ToString("000000000000"))
                '夜間加算(2)
                JISYFDW(103, OUTCNT) = If(sJ0013_3 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0013_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0013_3)).ToString("000000000000"))
                JISYFDW(104, OUTCNT) = If(sJ0014_3 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0014_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0014_3)).ToString("000000000000"))
                '休日加算(1)
                JISYFDW(105, OUTCNT) = If(sJ0015_3 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0015_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0015_3)).ToString("000000000000"))
                ' Field 106 holds the DIV 31 J0017 value scaled by 100000.
                JISYFDW(106, OUTCNT) = If(sJ0017_3 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0017_3 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0017_3 * 100000)).ToString("000000000000"))
                '休日加算(2)
                JISYFDW(107, OUTCNT) = If(sJ0018_3 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0018_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0018_3)).ToString("000000000000"))
                JISYFDW(108, OUTCNT) = If(sJ0019_3 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0019_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0019_3)).ToString("000000000000"))

                '======================================================================
                '5 番号
                '======================================================================

                ' 人数　10バイト固定
                JISYFDW(51, OUTCNT) = If(LenB(sJ0001_4) < 10, sJ0001_4 & New String(" "c, 10 - LenB(sJ0001_4)), sJ0001_4)

                '夜間加算(1)
                JISYFDW(109, OUTCNT) = If(sJ0011_4 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0011_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0011_4)).ToString("000000000000"))
                ' Block 5 takes the _4 values from the DIV 32 row and fills fields 109 to 116. Its
                ' count goes in field 51.
                JISYFDW(110, OUTCNT) = If(sJ0012_4 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0012_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0012_4)).ToString("000000000000"))
                '夜間加算(2)
                JISYFDW(111, OUTCNT) = If(sJ0013_4 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0013_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0013_4)).ToString("000000000000"))
                JISYFDW(112, OUTCNT) = If(sJ0014_4 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0014_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0014_4)).ToString("000000000000"))
                '休日加算(1)
                JISYFDW(113, OUTCNT) = If(sJ0015_4 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0015_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0015_4)).ToString("000000000000"))
                ' Field 114 holds the DIV 32 J0017 value scaled by 100000.
                JISYFDW(114, OUTCNT) = If(sJ0017_4 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0017_4 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0017_4 * 100000)).ToString("000000000000"))
                '休日加算(2)
                JISYFDW(115, OUTCNT) = If(sJ0018_4 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0018_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0018_4)).ToString("000000000000"))
                JISYFDW(116, OUTCNT) = If(sJ0019_4 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0019_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0019_4)).ToString("000000000000"))

                '======================================================================
                '6 番号
                '======================================================================

                ' 人数　10バイト固定
                JISYFDW(52, OUTCNT) = If(LenB(sJ0001_5) < 10, sJ0001_5 & New String(" "c, 10 - LenB(sJ0001_5)), sJ0001_5)

                '夜間加算(1)
                JISYFDW(117, OUTCNT) = If(sJ0011_5 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0011_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0011_5)).ToString("000000000000"))
                ' Block 6 takes the _5 values from the DIV 33 row and fills fields 117 to 124. Its
                ' count goes in field 52.
                JISYFDW(118, OUTCNT) = If(sJ0012_5 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0012_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0012_5)).ToString("000000000000"))
                '夜間加算(2)
                JISYFDW(119, OUTCNT) = If(sJ0013_5 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0013_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0013_5)).ToString("000000000000"))
                JISYFDW(120, OUTCNT) = If(sJ0014_5 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0014_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0014_5)).ToString("000000000000"))
                '休日加算(1)
                JISYFDW(121, OUTCNT) = If(sJ0015_5 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0015_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0015_5)).ToString("000000000000"))
                ' Field 122 holds the DIV 33 J0017 value scaled by 100000.
                JISYFDW(122, OUTCNT) = If(sJ0017_5 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0017_5 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0017_5 * 100000)).ToString("000000000000"))
                '休日加算(2)
                JISYFDW(123, OUTCNT) = If(sJ0018_5 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0018_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0018_5)).ToString("000000000000"))
                JISYFDW(124, OUTCNT) = If(sJ0019_5 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0019_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0019_5)).ToString("000000000000"))

                '======================================================================
                '7 番号
                '======================================================================

                ' 人数　10バイト固定
                JISYFDW(53, OUTCNT) = If(LenB(sJ0001_6) < 10, sJ0001_6 & New String(" "c, 10 - LenB(sJ0001_6)), sJ0001_6)

                '夜間加算(1)
                JISYFDW(125, OUTCNT) = If(sJ0011_6 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0011_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0011_6)).ToString("000000000000"))
                ' Block 7 takes the _6 values from the DIV 34 row and fills fields 125 to 132. Its
                ' count goes in field 53.
                JISYFDW(126, OUTCNT) = If(sJ0012_6 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0012_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0012_6)).ToString("000000000000"))
                '夜間加算(2)
                JISYFDW(127, OUTCNT) = If(sJ0013_6 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0013_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0013_6)).ToString("000000000000"))
                JISYFDW(128, OUTCNT) = If(sJ0014_6 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0014_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0014_6)).ToString("000000000000"))
                '休日加算(1)
                JISYFDW(129, OUTCNT) = If(sJ0015_6 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0015_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0015_6)).ToString("000000000000"))
                ' Field 130 holds the DIV 34 J0017 value scaled by 100000.
                JISYFDW(130, OUTCNT) = If(sJ0017_6 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0017_6 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0017_6 * 100000)).ToString("000000000000"))
                '休日加算(2)
                JISYFDW(131, OUTCNT) = If(sJ0018_6 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0018_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0018_6)).ToString("000000000000"))
                ' Field 132 is the last field written. Fields 7 to 46, 54 to 76 and 133 to 200 of
                ' the record are not assigned in this method.
                JISYFDW(132, OUTCNT) = If(sJ0019_6 >= 0, "0"c & Math.Abs(Decimal.Parse(sJ0019_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0019_6)).ToString("000000000000"))

            Loop


        Catch ex As Exception
            ' Prefixes the message with the method name and keeps the original exception as the
            ' inner one. OUTCNT was already raised, so a record whose formatting failed partway
            ' stays in JISYFDW with only some fields set.
            Throw New Exception("DJOY07036F07 " & ex.Message, ex)
        Finally
            ' Both readers are checked for Nothing, because a failure can occur before either one
            ' is assigned. The per-row reader is closed first, then the base reader.
            If rs_tb1_2 IsNot Nothing Then rs_tb1_2.Dispose()
            ' rs_tb1 is Nothing only when the first query failed before returning a reader.
            If rs_tb1 IsNot Nothing Then
                rs_tb1.Dispose()
            End If
        End Try
        '============================================================
        DJOY07036F07 = True

    End Function


End Class
