' Builds one output row per matching DIV 16 row of JISY08KF711 and appends it to the class-level
' two-dimensional JISYFDW array, with OUTCNT counting the columns used. The first query selects
' rows by year range, prefecture number and KBN, and optionally by one insurer. For each row read,
' a second query joins six copies of the same table to fetch the DIV 17 to 22 rows for the same
' NENDO, TCD, HCD and KBN. Those sixty values are staged in w_Data and copied into named locals,
' then formatted with the outer row's own values into padded or zero-filled strings in JISYFDW.
' Option Strict Off lets the late-bound reader values be compared with >= 0, multiplied and
' concatenated directly. Each call adds to whatever JISYFDW and OUTCNT already hold, so the caller
' sets their starting state.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    '========================================================================================
    '   処理名      :   ＤＪＯＹ０７０１１１Ｆ０４Ｆ印刷
    '   関数名      :   DJOY070111F04()
    '   戻り値      :   True   = 成功   , False = 失敗
    '   処理説明    :   地域データシートの作成処理
    '   備考        :   
    '========================================================================================
    Public Function DJOY070111F04(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Declared outside the Try so the Finally block can reach it and dispose it on both the
        ' normal path and the rethrow path.
        Dim OdrSql As OdbcDataReader = Nothing
        ' Reader for the per-row six-way query. It is reassigned on every outer row, so like
        ' OdrSql it is declared outside the Try. The previous reader is disposed before each
        ' reassignment, and the last one is disposed in Finally.
        Dim OdrSql2 As OdbcDataReader = Nothing

        ' Built once, before the Try, from the parameters. It does not change while rows are read.
        Dim strSql As String = ""
        ' Rebuilt from empty for each outer row, using that row's NENDO, TCD, HCD and KBN.
        Dim strSql2 As String = ""

        ''手順1
        ''SQL文を作成する
        strSql = "Select "
        ' The column list is read by name later ("tb1_NENDO", "tb1_J0011" and so on), so any alias
        ' change here has to be matched in the reads below.
        strSql += " tb1.NENDO As tb1_NENDO"         '年度
        ' tb1_TCD is read back three ways below. It is spliced unquoted into the second query and
        ' into the Refer2 filter. It is also written to JISYFDW index 1 through
        ' Val(...).ToString("00"), so a stored 1 becomes "01" and 13 stays "13".
        strSql += ", tb1.TCD As tb1_TCD"
        ' tb1_HCD is used in the same three ways as TCD, but it is written to JISYFDW index 2 with
        ' the "000" format, so 12 becomes "012".
        strSql += ", tb1.HCD As tb1_HCD"
        ' J0001 is the only one of the ten J columns treated as text. It goes to JISYFDW index 47
        ' and is padded on the right with spaces while its LenB is under 10. A value whose LenB is
        ' 10 or more is written unchanged.
        strSql += ", tb1.J0001 As tb1_J0001"
        ' J0011 is written to JISYFDW index 77 as a sign character followed by twelve zero-filled
        ' digits of its absolute value. 1234 gives "0000000001234" and -56 gives "-000000000056".
        ' The format has no decimal places, so any fraction is rounded off.
        strSql += ", tb1.J0011 As tb1_J0011"
        ' J0012 to J0019 follow in consecutive indexes: a column ending in digit m lands at
        ' JISYFDW index 76 + m, so J0012 goes to 78.
        strSql += ", tb1.J0012 As tb1_J0012"
        ' J0013 goes to index 79. Zero passes the >= 0 test, so 0 is written as "0000000000000"
        ' and never with a minus sign.
        strSql += ", tb1.J0013 As tb1_J0013"
        ' J0014 goes to index 80. The sign comes from the raw value, while the digits come from
        ' its rounded absolute value. For example, -0.4 gets "-" and then rounds to 0, giving
        ' "-000000000000".
        strSql += ", tb1.J0014 As tb1_J0014"
        ' J0015 goes to index 81. An absolute value above 999999999999 needs more than twelve
        ' digits, and the custom format prints them all, so the field grows past 13 characters.
        strSql += ", tb1.J0015 As tb1_J0015"
        strSql += ", tb1.J0016 As tb1_J0016"
        ' J0017 is the one amount multiplied by 100000 before it is formatted, here and in each of
        ' the six blocks below. A stored 0.12345 becomes 12345 and is written as "0000000012345".
        strSql += ", tb1.J0017 As tb1_J0017"
        ' J0018 and J0019 go back to the plain rule and land at indexes 84 and 85.
        strSql += ", tb1.J0018 As tb1_J0018"
        ' J0019 at index 85 is the last amount of block 1. Block 2 continues at 86 with the DIV 17
        ' values from t1.
        strSql += ", tb1.J0019 As tb1_J0019"
        strSql += ", tb1.NENDO  As tb1_NENDO "
        strSql += ", tb1.TCD  As tb1_TCD "
        strSql += ", tb1.HCD  As tb1_HCD "
        ' KBN is selected so that each outer row can pass its own KBN into the six-way join below.
        strSql += ", tb1.KBN  As tb1_KBN "
        ' Rows are taken from JISY08KF711. In this query DIV=16 picks the base row, and DIV 17 to
        ' 22 are fetched per row in the second query.
        strSql += " from JISY08KF711 As tb1 "
        ''有効な保険者コード
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' All-insurer branch. NENDO BETWEEN is inclusive at both ends. Single quotes in the
            ' year and KBN text are doubled before being quoted. Val turns the prefecture number
            ' into a plain number, so "013" becomes 13, "12a" becomes 12, and text with no leading
            ' digits becomes 0. An insurer must exist in 保険者マスタ for the same TCD. Its 報告マスタ J_FPD
            ' must equal 1. If it has no 報告マスタ row, the subquery gives NULL and the row is
            ' dropped. HCD values 901 to 914 are excluded by name.
            strSql += " where " & " tb1.NENDO between " & "'" & Replace(g開始年度, "'", "''") & "'" & " and " & "'" & Replace(g終了年度, "'", "''") & "'" & "  " & " and  " & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " & " and  " & " tb1.DIV=16" & " and  " & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and  " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and  " & " HCD=tb1.HCD)=1" & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " & " and  " & " tb1.KBN=" & "'" & Replace(gKBN, "'", "''") & "'"
        Else
            ' Single-insurer branch. The filters match the branch above, plus HCD compared as Val
            ' of the insurer number, so "012" is sent as 12 without quotes.
            strSql += " where " & " tb1.NENDO between " & "'" & Replace(g開始年度, "'", "''") & "'" & " and " & "'" & Replace(g終了年度, "'", "''") & "'" & "  " & " and  " & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "  " & " and  " & " tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & "  " & " and  " & " tb1.DIV=16" & " and  " & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and  " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and  " & " HCD=tb1.HCD)=1" & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " & " and  " & " tb1.KBN=" & "'" & Replace(gKBN, "'", "''") & "'"
        End If

        ''手順2
        ''SQLを実行し、Readerオブジェクトを取得する
        DJOY070111F04 = False

        ' Any failure inside, whether SQL, date parsing or number parsing, is rethrown from the
        ' Catch below. The False set above is therefore never what a caller receives. The function
        ' either returns True or throws.
        Try
            ' The outer reader stays open for the whole loop. Each row's second query runs through
            ' the same dbj while it is open, and OdrSql is disposed only in Finally.
            OdrSql = dbj.ExecuteSql2(strSql)

            ' With no matching rows, nothing is appended to JISYFDW and the function still returns
            ' True.
            If OdrSql.HasRows = True Then

                ' Each outer row becomes exactly one output row in JISYFDW, in the order the
                ' reader returns them. The query has no ORDER BY.
                Do While OdrSql.Read = True

                    '取得した値を退避
                    Dim wNendo As Date = CDate(OdrSql.Item("tb1_NENDO"))                                ''年度

                    '***************************
                    '２レコード目抽出処理
                    '***************************

                    strSql2 = ""
                    ' Six copies of the same table, t1 to t6. Their columns are aliased t1_ to t6_
                    ' so the ten J values of each copy can be read separately.
                    strSql2 += "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' The FROM list is comma-separated, so all pairing comes from the WHERE text
                    ' that follows, where each of t2 to t6 is set equal to t1.
                    strSql2 += " FROM JISY08KF711 As t1,JISY08KF711 As t2,JISY08KF711 As t3,JISY08KF711 As t4,JISY08KF711 As t5,JISY08KF711 As t6"
                    ' All six copies are tied to the outer row's year, TCD, HCD and KBN. They
                    ' differ only in DIV, so this is an inner join. If any one of the six DIV rows
                    ' is missing for that key, no row comes back at all. NENDO is written with
                    ' "yyyy/MM/dd". In a .NET custom format the "/" is the current culture's date
                    ' separator, so 1 April 2018 is sent as '2018/04/01' only under a culture that
                    ' uses "/".
                    strSql2 = strSql2 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.KBN = t2.KBN AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.KBN = t3.KBN AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.KBN = t4.KBN AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.KBN = t5.KBN AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND t1.KBN = t6.KBN AND " & " t1.NENDO=" & "'" & wNendo.ToString("yyyy/MM/dd") & "'" & " AND t1.TCD=" & OdrSql.Item("tb1_TCD") & " AND t1.HCD=" & OdrSql.Item("tb1_HCD") & " AND t1.KBN   = '" & OdrSql.Item("tb1_KBN") & "'"
                    ' DIV values are written as sums. 01+16 is 17 and 06+16 is 22, so t1 to t6
                    ' read DIV 17 to 22 in turn. The outer row is DIV 16.
                    strSql2 += " AND t1.DIV=01+16 AND t2.DIV=02+16 AND t3.DIV=03+16 AND t4.DIV=04+16 AND t5.DIV=05+16 AND t6.DIV=06+16"
                    ' On the first outer row OdrSql2 is still Nothing. On later rows the previous
                    ' row's reader is disposed here, so at most one second-query reader is open at
                    ' a time.
                    If OdrSql2 IsNot Nothing Then OdrSql2.Dispose()
                    ' The outer row's TCD and HCD go into this query text as they were read and
                    ' without quotes. KBN goes in inside quotes.
                    OdrSql2 = dbj.ExecuteSql2(strSql2)

                    ' Declared with upper bound 60, giving 61 slots, 0 to 60. Slots 0 to 59 are
                    ' used and slot 60 never is. The array is declared inside the loop, so every
                    ' outer row starts with the amount slots at "0" and the others Nothing.
                    Dim w_Data(60) As String                    'データ部配列初期化
                    ' Every slot from 0 to 59 is seeded except 0, 10, 20, 30, 40 and 50, which are
                    ' the J0001 text slots, and 7, 17, 27, 37, 47 and 57, which are the J0017
                    ' slots. Those twelve stay Nothing unless a value is read. A J0017 slot left
                    ' as Nothing still ends up as zero, because CDbl of a Nothing string is 0, and
                    ' 0 * 100000 formats as all zeros.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        ' Seeding with "0" instead of leaving Nothing matters because
                        ' Decimal.Parse throws on Nothing. With the seed, a missing amount is
                        ' written as "0000000000000".
                        w_Data(k) = "0"
                    Next
                    ' Slot index is (copy - 1) * 10 + position, where position is 0 for J0001 and
                    ' 1 to 9 for J0011 to J0019. For example, t3_J0014 lands in slot 2 * 10 + 4 =
                    ' 24. A NULL column, or a join with no row, leaves its slot at its start value.
                    If OdrSql2.HasRows = True AndAlso OdrSql2.Read() Then
                        ' Only the first row of the join is read. If the key matched more than one
                        ' row for some DIV, the join would return several rows and the rest would
                        ' be ignored. t1 is DIV 17, and its J0001 in slot 0 is written to JISYFDW
                        ' index 48.
                        If Not (IsDBNull(OdrSql2.Item("t1_J0001"))) Then w_Data(0) = CStr(OdrSql2.Item("t1_J0001"))
                        ' CStr turns the column value into text. CDbl and Decimal.Parse read it
                        ' back later, so every amount makes a round trip through a string before
                        ' it is formatted.
                        If Not (IsDBNull(OdrSql2.Item("t1_J0011"))) Then w_Data(1) = CStr(OdrSql2.Item("t1_J0011"))
                        If Not (IsDBNull(OdrSql2.Item("t1_J0012"))) Then w_Data(2) = CStr(OdrSql2.Item("t1_J0012"))
                        If Not (IsDBNull(OdrSql2.Item("t1_J0013"))) Then w_Data(3) = CStr(OdrSql2.Item("t1_J0013"))
                        If Not (IsDBNull(OdrSql2.Item("t1_J0014"))) Then w_Data(4) = CStr(OdrSql2.Item("t1_J0014"))
                        If Not (IsDBNull(OdrSql2.Item("t1_J0015"))) Then w_Data(5) = CStr(OdrSql2.Item("t1_J0015"))
                        If Not (IsDBNull(OdrSql2.Item("t1_J0016"))) Then w_Data(6) = CStr(OdrSql2.Item("t1_J0016"))
                        ' Slot 7 is a J0017 slot and is not seeded. A NULL here leaves it as
                        ' Nothing, and the later 100000 scaling treats that as 0.
                        If Not (IsDBNull(OdrSql2.Item("t1_J0017"))) Then w_Data(7) = CStr(OdrSql2.Item("t1_J0017"))
                        If Not (IsDBNull(OdrSql2.Item("t1_J0018"))) Then w_Data(8) = CStr(OdrSql2.Item("t1_J0018"))
                        ' This is t1's last value. Slot 9 becomes ZENKEN1K0019 and is written to
                        ' JISYFDW index 94.
                        If Not (IsDBNull(OdrSql2.Item("t1_J0019"))) Then w_Data(9) = CStr(OdrSql2.Item("t1_J0019"))
                        ' t2 (DIV 18) starts the second group of ten at slot 10. That group is
                        ' written to JISYFDW index 49 and to amount indexes 95 to 103.
                        If Not (IsDBNull(OdrSql2.Item("t2_J0001"))) Then w_Data(10) = CStr(OdrSql2.Item("t2_J0001"))
                        If Not (IsDBNull(OdrSql2.Item("t2_J0011"))) Then w_Data(11) = CStr(OdrSql2.Item("t2_J0011"))
                        If Not (IsDBNull(OdrSql2.Item("t2_J0012"))) Then w_Data(12) = CStr(OdrSql2.Item("t2_J0012"))
                        If Not (IsDBNull(OdrSql2.Item("t2_J0013"))) Then w_Data(13) = CStr(OdrSql2.Item("t2_J0013"))
                        If Not (IsDBNull(OdrSql2.Item("t2_J0014"))) Then w_Data(14) = CStr(OdrSql2.Item("t2_J0014"))
                        If Not (IsDBNull(OdrSql2.Item("t2_J0015"))) Then w_Data(15) = CStr(OdrSql2.Item("t2_J0015"))
                        If Not (IsDBNull(OdrSql2.Item("t2_J0016"))) Then w_Data(16) = CStr(OdrSql2.Item("t2_J0016"))
                        If Not (IsDBNull(OdrSql2.Item("t2_J0017"))) Then w_Data(17) = CStr(OdrSql2.Item("t2_J0017"))
                        If Not (IsDBNull(OdrSql2.Item("t2_J0018"))) Then w_Data(18) = CStr(OdrSql2.Item("t2_J0018"))
                        If Not (IsDBNull(OdrSql2.Item("t2_J0019"))) Then w_Data(19) = CStr(OdrSql2.Item("t2_J0019"))
                        ' t3 (DIV 19) fills slots 20 to 29, which are written to JISYFDW index 50
                        ' and to amount indexes 104 to 112.
                        If Not (IsDBNull(OdrSql2.Item("t3_J0001"))) Then w_Data(20) = CStr(OdrSql2.Item("t3_J0001"))
                        If Not (IsDBNull(OdrSql2.Item("t3_J0011"))) Then w_Data(21) = CStr(OdrSql2.Item("t3_J0011"))
                        If Not (IsDBNull(OdrSql2.Item("t3_J0012"))) Then w_Data(22) = CStr(OdrSql2.Item("t3_J0012"))
                        If Not (IsDBNull(OdrSql2.Item("t3_J0013"))) Then w_Data(23) = CStr(OdrSql2.Item("t3_J0013"))
                        If Not (IsDBNull(OdrSql2.Item("t3_J0014"))) Then w_Data(24) = CStr(OdrSql2.Item("t3_J0014"))
                        If Not (IsDBNull(OdrSql2.Item("t3_J0015"))) Then w_Data(25) = CStr(OdrSql2.Item("t3_J0015"))
                        If Not (IsDBNull(OdrSql2.Item("t3_J0016"))) Then w_Data(26) = CStr(OdrSql2.Item("t3_J0016"))
                        If Not (IsDBNull(OdrSql2.Item("t3_J0017"))) Then w_Data(27) = CStr(OdrSql2.Item("t3_J0017"))
                        If Not (IsDBNull(OdrSql2.Item("t3_J0018"))) Then w_Data(28) = CStr(OdrSql2.Item("t3_J0018"))
                        If Not (IsDBNull(OdrSql2.Item("t3_J0019"))) Then w_Data(29) = CStr(OdrSql2.Item("t3_J0019"))
                        ' t4 (DIV 20) fills slots 30 to 39, which are written to index 51 and to
                        ' amount indexes 113 to 121.
                        If Not (IsDBNull(OdrSql2.Item("t4_J0001"))) Then w_Data(30) = CStr(OdrSql2.Item("t4_J0001"))
                        If Not (IsDBNull(OdrSql2.Item("t4_J0011"))) Then w_Data(31) = CStr(OdrSql2.Item("t4_J0011"))
                        If Not (IsDBNull(OdrSql2.Item("t4_J0012"))) Then w_Data(32) = CStr(OdrSql2.Item("t4_J0012"))
                        If Not (IsDBNull(OdrSql2.Item("t4_J0013"))) Then w_Data(33) = CStr(OdrSql2.Item("t4_J0013"))
                        If Not (IsDBNull(OdrSql2.Item("t4_J0014"))) Then w_Data(34) = CStr(OdrSql2.Item("t4_J0014"))
                        If Not (IsDBNull(OdrSql2.Item("t4_J0015"))) Then w_Data(35) = CStr(OdrSql2.Item("t4_J0015"))
                        If Not (IsDBNull(OdrSql2.Item("t4_J0016"))) Then w_Data(36) = CStr(OdrSql2.Item("t4_J0016"))
                        If Not (IsDBNull(OdrSql2.Item("t4_J0017"))) Then w_Data(37) = CStr(OdrSql2.Item("t4_J0017"))
                        If Not (IsDBNull(OdrSql2.Item("t4_J0018"))) Then w_Data(38) = CStr(OdrSql2.Item("t4_J0018"))
                        If Not (IsDBNull(OdrSql2.Item("t4_J0019"))) Then w_Data(39) = CStr(OdrSql2.Item("t4_J0019"))
                        ' t5 (DIV 21) fills slots 40 to 49, which are written to index 52 and to
                        ' amount indexes 122 to 130.
                        If Not (IsDBNull(OdrSql2.Item("t5_J0001"))) Then w_Data(40) = CStr(OdrSql2.Item("t5_J0001"))
                        If Not (IsDBNull(OdrSql2.Item("t5_J0011"))) Then w_Data(41) = CStr(OdrSql2.Item("t5_J0011"))
                        If Not (IsDBNull(OdrSql2.Item("t5_J0012"))) Then w_Data(42) = CStr(OdrSql2.Item("t5_J0012"))
                        If Not (IsDBNull(OdrSql2.Item("t5_J0013"))) Then w_Data(43) = CStr(OdrSql2.Item("t5_J0013"))
                        If Not (IsDBNull(OdrSql2.Item("t5_J0014"))) Then w_Data(44) = CStr(OdrSql2.Item("t5_J0014"))
                        If Not (IsDBNull(OdrSql2.Item("t5_J0015"))) Then w_Data(45) = CStr(OdrSql2.Item("t5_J0015"))
                        If Not (IsDBNull(OdrSql2.Item("t5_J0016"))) Then w_Data(46) = CStr(OdrSql2.Item("t5_J0016"))
                        If Not (IsDBNull(OdrSql2.Item("t5_J0017"))) Then w_Data(47) = CStr(OdrSql2.Item("t5_J0017"))
                        If Not (IsDBNull(OdrSql2.Item("t5_J0018"))) Then w_Data(48) = CStr(OdrSql2.Item("t5_J0018"))
                        If Not (IsDBNull(OdrSql2.Item("t5_J0019"))) Then w_Data(49) = CStr(OdrSql2.Item("t5_J0019"))
                        ' t6 (DIV 22) fills slots 50 to 59, which are written to index 53 and to
                        ' amount indexes 131 to 139.
                        If Not (IsDBNull(OdrSql2.Item("t6_J0001"))) Then w_Data(50) = CStr(OdrSql2.Item("t6_J0001"))
                        If Not (IsDBNull(OdrSql2.Item("t6_J0011"))) Then w_Data(51) = CStr(OdrSql2.Item("t6_J0011"))
                        If Not (IsDBNull(OdrSql2.Item("t6_J0012"))) Then w_Data(52) = CStr(OdrSql2.Item("t6_J0012"))
                        If Not (IsDBNull(OdrSql2.Item("t6_J0013"))) Then w_Data(53) = CStr(OdrSql2.Item("t6_J0013"))
                        If Not (IsDBNull(OdrSql2.Item("t6_J0014"))) Then w_Data(54) = CStr(OdrSql2.Item("t6_J0014"))
                        If Not (IsDBNull(OdrSql2.Item("t6_J0015"))) Then w_Data(55) = CStr(OdrSql2.Item("t6_J0015"))
                        If Not (IsDBNull(OdrSql2.Item("t6_J0016"))) Then w_Data(56) = CStr(OdrSql2.Item("t6_J0016"))
                        If Not (IsDBNull(OdrSql2.Item("t6_J0017"))) Then w_Data(57) = CStr(OdrSql2.Item("t6_J0017"))
                        If Not (IsDBNull(OdrSql2.Item("t6_J0018"))) Then w_Data(58) = CStr(OdrSql2.Item("t6_J0018"))
                        ' OdrSql2 is left open after this read. It is disposed either at the top
                        ' of the next iteration or in Finally.
                        If Not (IsDBNull(OdrSql2.Item("t6_J0019"))) Then w_Data(59) = CStr(OdrSql2.Item("t6_J0019"))
                    End If
                    ''データセル
                    Dim cellDataZENKEN1K0001 As String = w_Data(0)
                    ' The ZENKEN number follows the t alias. ZENKENn takes w_Data((n - 1) * 10 +
                    ' k), so ZENKEN2K0011 is slot 11 and ZENKEN6K0019 is slot 59. An amount slot
                    ' not filled keeps "0" and is written as zero.
                    Dim cellDataZENKEN2K0001 As String = w_Data(10)
                    ' Each J0001 local maps to JISYFDW index 48 + (n - 1) for ZENKENn, so
                    ' ZENKEN3K0001, taken from slot 20, is written to index 50.
                    Dim cellDataZENKEN3K0001 As String = w_Data(20)
                    Dim cellDataZENKEN4K0001 As String = w_Data(30)
                    Dim cellDataZENKEN5K0001 As String = w_Data(40)
                    ' ZENKEN6K0001 (t6, DIV 22) holds the J0001 of the last block and is written
                    ' to index 53.
                    Dim cellDataZENKEN6K0001 As String = w_Data(50)
                    ' Each amount local maps to JISYFDW index 86 + (n - 1) * 9 + (m - 1), where m
                    ' is the last digit of K001m. ZENKEN1K0011 goes to 86, and ZENKEN3K0014 (slot
                    ' 24) goes to 86 + 18 + 3 = 107.
                    Dim cellDataZENKEN1K0011 As String = w_Data(1)
                    ' ZENKEN2K0011 comes from slot 11 (t2, DIV 18) and is written to 95. The
                    ' ZENKEN number names the t copy, but its output block number is one higher,
                    ' because block 1 holds the outer row.
                    Dim cellDataZENKEN2K0011 As String = w_Data(11)
                    Dim cellDataZENKEN3K0011 As String = w_Data(21)
                    Dim cellDataZENKEN4K0011 As String = w_Data(31)
                    Dim cellDataZENKEN5K0011 As String = w_Data(41)
                    Dim cellDataZENKEN6K0011 As String = w_Data(51)
                    ' The K0012 locals for ZENKEN1 to ZENKEN6 go to indexes 87, 96, 105, 114, 123
                    ' and 132. They are nine apart because each block holds nine amounts.
                    Dim cellDataZENKEN1K0012 As String = w_Data(2)
                    Dim cellDataZENKEN2K0012 As String = w_Data(12)
                    Dim cellDataZENKEN3K0012 As String = w_Data(22)
                    Dim cellDataZENKEN4K0012 As String = w_Data(32)
                    Dim cellDataZENKEN5K0012 As String = w_Data(42)
                    Dim cellDataZENKEN6K0012 As String = w_Data(52)
                    Dim cellDataZENKEN1K0013 As String = w_Data(3)
                    Dim cellDataZENKEN2K0013 As String = w_Data(13)
                    Dim cellDataZENKEN3K0013 As String = w_Data(23)
                    Dim cellDataZENKEN4K0013 As String = w_Data(33)
                    Dim cellDataZENKEN5K0013 As String = w_Data(43)
                    Dim cellDataZENKEN6K0013 As String = w_Data(53)
                    Dim cellDataZENKEN1K0014 As String = w_Data(4)
                    Dim cellDataZENKEN2K0014 As String = w_Data(14)
                    Dim cellDataZENKEN3K0014 As String = w_Data(24)
                    Dim cellDataZENKEN4K0014 As String = w_Data(34)
                    Dim cellDataZENKEN5K0014 As String = w_Data(44)
                    Dim cellDataZENKEN6K0014 As String = w_Data(54)
                    Dim cellDataZENKEN1K0015 As String = w_Data(5)
                    Dim cellDataZENKEN2K0015 As String = w_Data(15)
                    Dim cellDataZENKEN3K0015 As String = w_Data(25)
                    Dim cellDataZENKEN4K0015 As String = w_Data(35)
                    Dim cellDataZENKEN5K0015 As String = w_Data(45)
                    Dim cellDataZENKEN6K0015 As String = w_Data(55)
                    Dim cellDataZENKEN1K0016 As String = w_Data(6)
                    Dim cellDataZENKEN2K0016 As String = w_Data(16)
                    Dim cellDataZENKEN3K0016 As String = w_Data(26)
                    Dim cellDataZENKEN4K0016 As String = w_Data(36)
                    Dim cellDataZENKEN5K0016 As String = w_Data(46)
                    Dim cellDataZENKEN6K0016 As String = w_Data(56)
                    ' The K0017 locals are the ones that can hold Nothing, because their slots are
                    ' not seeded. They are also the ones scaled by 100000, so a value of 2.5
                    ' becomes 250000 and is written as "0000000250000".
                    Dim cellDataZENKEN1K0017 As String = w_Data(7)
                    Dim cellDataZENKEN2K0017 As String = w_Data(17)
                    Dim cellDataZENKEN3K0017 As String = w_Data(27)
                    Dim cellDataZENKEN4K0017 As String = w_Data(37)
                    Dim cellDataZENKEN5K0017 As String = w_Data(47)
                    Dim cellDataZENKEN6K0017 As String = w_Data(57)
                    Dim cellDataZENKEN1K0018 As String = w_Data(8)
                    Dim cellDataZENKEN2K0018 As String = w_Data(18)
                    Dim cellDataZENKEN3K0018 As String = w_Data(28)
                    Dim cellDataZENKEN4K0018 As String = w_Data(38)
                    Dim cellDataZENKEN5K0018 As String = w_Data(48)
                    Dim cellDataZENKEN6K0018 As String = w_Data(58)
                    ' The K0019 locals fill the last amount position of each block, at indexes 94,
                    ' 103, 112, 121, 130 and 139.
                    Dim cellDataZENKEN1K0019 As String = w_Data(9)
                    Dim cellDataZENKEN2K0019 As String = w_Data(19)
                    Dim cellDataZENKEN3K0019 As String = w_Data(29)
                    Dim cellDataZENKEN4K0019 As String = w_Data(39)
                    Dim cellDataZENKEN5K0019 As String = w_Data(49)
                    ' ZENKEN6K0019 feeds index 139, the highest JISYFDW first index set here.
                    ' Indexes 7 to 46, 54 to 76 and 140 to 200 are not assigned by this function,
                    ' so they stay as ReDim Preserve created them.
                    Dim cellDataZENKEN6K0019 As String = w_Data(59)

                    ' OUTCNT is raised before the ReDim, so rows written here start at column 1 of
                    ' the second dimension and never use column 0. Rows from this call are added
                    ' after whatever count OUTCNT already holds.
                    OUTCNT += 1
                    ' ReDim Preserve may change only the last dimension. The first dimension must
                    ' therefore already have upper bound 200, or the array must be Nothing,
                    ' otherwise this throws. Each pass allocates a new array and copies every
                    ' earlier column into it. After this, index 0 holds NENDO as a two-digit year
                    ' (1 April 2018 gives "18"). Indexes 1 and 2 hold the padded TCD and HCD, and
                    ' index 3 holds the constant "04". Index 4 holds today's date as yyMMdd, index
                    ' 5 holds the insurer's DIV from 保険者マスタ, and index 6 holds 84 spaces.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    '***************************
                    'レコード区分
                    '***************************
                    JISYFDW(0, OUTCNT) = Date.Parse(CStr(OdrSql.Item("tb1_NENDO"))).ToString("yy")
                    '都道府県番号
                    JISYFDW(1, OUTCNT) = Val(OdrSql.Item("tb1_TCD")).ToString("00")
                    '保険者番号
                    JISYFDW(2, OUTCNT) = Val(OdrSql.Item("tb1_HCD")).ToString("000")
                    'ﾚｺｰﾄﾞ区分04
                    JISYFDW(3, OUTCNT) = "04"
                    '学際コード
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                    '保険者台帳区分
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & OdrSql.Item("tb1_HCD") & " and TCD=" & OdrSql.Item("tb1_TCD"))).ToString("0")
                    '予備
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)
                    ''データフィールド 1
                    'K0001 保険者台帳1(1K0001)
                    JISYFDW(47, OUTCNT) = If(LenB(OdrSql.Item("tb1_J0001")) < 10, OdrSql.Item("tb1_J0001") & New String(" "c, 10 - LenB(OdrSql.Item("tb1_J0001"))), OdrSql.Item("tb1_J0001"))
                    'K0011 保険者台帳1(1K0011)
                    JISYFDW(77, OUTCNT) = If(OdrSql.Item("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(OdrSql.Item("tb1_J0011")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(OdrSql.Item("tb1_J0011")))).ToString("000000000000"))
                    'K0012 保険者台帳1(1K0012)
                    JISYFDW(78, OUTCNT) = If(OdrSql.Item("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(OdrSql.Item("tb1_J0012")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(OdrSql.Item("tb1_J0012")))).ToString("000000000000"))
                    'K0013 保険者台帳1(1K0013)
                    JISYFDW(79, OUTCNT) = If(OdrSql.Item("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(OdrSql.Item("tb1_J0013")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(OdrSql.Item("tb1_J0013")))).ToString("000000000000"))
                    'K0014 保険者台帳1(1K0014)
                    JISYFDW(80, OUTCNT) = If(OdrSql.Item("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(OdrSql.Item("tb1_J0014")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(OdrSql.Item("tb1_J0014")))).ToString("000000000000"))
                    'K0015 保険者台帳1(1K0015)
                    JISYFDW(81, OUTCNT) = If(OdrSql.Item("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(OdrSql.Item("tb1_J0015")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(OdrSql.Item("tb1_J0015")))).ToString("000000000000"))
                    'K0016 保険者台帳1(1K0016)
                    JISYFDW(82, OUTCNT) = If(OdrSql.Item("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(OdrSql.Item("tb1_J0016")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(OdrSql.Item("tb1_J0016")))).ToString("000000000000"))
                    'K0017 保険者台帳1(1K0017)
                    JISYFDW(83, OUTCNT) = If(OdrSql.Item("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(OdrSql.Item("tb1_J0017") * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(OdrSql.Item("tb1_J0017") * 100000))).ToString("000000000000"))
                    'K0018 保険者台帳1(1K0018)
                    JISYFDW(84, OUTCNT) = If(OdrSql.Item("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(OdrSql.Item("tb1_J0018")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(OdrSql.Item("tb1_J0018")))).ToString("000000000000"))
                    'K0019 保険者台帳1(1K0019)
                    JISYFDW(85, OUTCNT) = If(OdrSql.Item("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(OdrSql.Item("tb1_J0019")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(OdrSql.Item("tb1_J0019")))).ToString("000000000000"))
                    ''データフィールド 2
                    'K0001 保険者台帳2(2K0001)
                    JISYFDW(48, OUTCNT) = If(LenB(cellDataZENKEN1K0001) < 10, cellDataZENKEN1K0001 & New String(" "c, 10 - LenB(cellDataZENKEN1K0001)), cellDataZENKEN1K0001)
                    'K0011 保険者台帳2(2K0011)
                    JISYFDW(86, OUTCNT) = If(CDbl(cellDataZENKEN1K0011) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN1K0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN1K0011)).ToString("000000000000"))
                    'K0012 保険者台帳2(2K0012)
                    JISYFDW(87, OUTCNT) = If(CDbl(cellDataZENKEN1K0012) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN1K0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN1K0012)).ToString("000000000000"))
                    'K0013 保険者台帳2(2K0013)
                    JISYFDW(88, OUTCNT) = If(CDbl(cellDataZENKEN1K0013) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN1K0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN1K0013)).ToString("000000000000"))
                    'K0014 保険者台帳2(2K0014)
                    JISYFDW(89, OUTCNT) = If(CDbl(cellDataZENKEN1K0014) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN1K0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN1K0014)).ToString("000000000000"))
                    'K0015 保険者台帳2(2K0015)
                    JISYFDW(90, OUTCNT) = If(CDbl(cellDataZENKEN1K0015) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN1K0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN1K0015)).ToString("000000000000"))
                    'K0016 保険者台帳2(2K0016)
                    JISYFDW(91, OUTCNT) = If(CDbl(cellDataZENKEN1K0016) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN1K0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN1K0016)).ToString("000000000000"))
                    'K0017 保険者台帳2(2K0017)
                    JISYFDW(92, OUTCNT) = If(CDbl(cellDataZENKEN1K0017) >= 0, "0" & Math.Abs(Decimal.Parse(CStr(CDbl(cellDataZENKEN1K0017) * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(CDbl(cellDataZENKEN1K0017) * 100000))).ToString("000000000000"))
                    'K0018 保険者台帳2(2K0018)
                    JISYFDW(93, OUTCNT) = If(CDbl(cellDataZENKEN1K0018) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN1K0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN1K0018)).ToString("000000000000"))
                    'K0019 保険者台帳2(2K0019)
                    JISYFDW(94, OUTCNT) = If(CDbl(cellDataZENKEN1K0019) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN1K0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN1K0019)).ToString("000000000000"))
                    ''データフィールド 3
                    'K0001 保険者台帳3(3K0001)
                    JISYFDW(49, OUTCNT) = If(LenB(cellDataZENKEN2K0001) < 10, cellDataZENKEN2K0001 & New String(" "c, 10 - LenB(cellDataZENKEN2K0001)), cellDataZENKEN2K0001)
                    'K0011 保険者台帳3(3K0011)
                    JISYFDW(95, OUTCNT) = If(CDbl(cellDataZENKEN2K0011) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN2K0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN2K0011)).ToString("000000000000"))
                    'K0012 保険者台帳3(3K0012)
                    JISYFDW(96, OUTCNT) = If(CDbl(cellDataZENKEN2K0012) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN2K0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN2K0012)).ToString("000000000000"))
                    'K0013 保険者台帳3(3K0013)
                    JISYFDW(97, OUTCNT) = If(CDbl(cellDataZENKEN2K0013) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN2K0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN2K0013)).ToString("000000000000"))
                    'K0014 保険者台帳3(3K0014)
                    JISYFDW(98, OUTCNT) = If(CDbl(cellDataZENKEN2K0014) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN2K0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN2K0014)).ToString("000000000000"))
                    'K0015 保険者台帳3(3K0015)
                    JISYFDW(99, OUTCNT) = If(CDbl(cellDataZENKEN2K0015) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN2K0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN2K0015)).ToString("000000000000"))
                    'K0016 保険者台帳3(3K0016)
                    JISYFDW(100, OUTCNT) = If(CDbl(cellDataZENKEN2K0016) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN2K0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN2K0016)).ToString("000000000000"))
                    'K0017 保険者台帳3(3K0017)
                    JISYFDW(101, OUTCNT) = If(CDbl(cellDataZENKEN2K0017) >= 0, "0" & Math.Abs(Decimal.Parse(CStr(CDbl(cellDataZENKEN2K0017) * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(CDbl(cellDataZENKEN2K0017) * 100000))).ToString("000000000000"))
                    'K0018 保険者台帳3(3K0018)
                    JISYFDW(102, OUTCNT) = If(CDbl(cellDataZENKEN2K0018) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN2K0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN2K0018)).ToString("000000000000"))
                    'K0019 保険者台帳3(3K0019)
                    JISYFDW(103, OUTCNT) = If(CDbl(cellDataZENKEN2K0019) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN2K0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN2K0019)).ToString("000000000000"))
                    ''データフィールド 4
                    'K0001 保険者台帳4(4K0001)
                    JISYFDW(50, OUTCNT) = If(LenB(cellDataZENKEN3K0001) < 10, cellDataZENKEN3K0001 & New String(" "c, 10 - LenB(cellDataZENKEN3K0001)), cellDataZENKEN3K0001)
                    'K0011 保険者台帳4(4K0011)
                    JISYFDW(104, OUTCNT) = If(CDbl(cellDataZENKEN3K0011) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN3K0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN3K0011)).ToString("000000000000"))
                    'K0012 保険者台帳4(4K0012)
                    JISYFDW(105, OUTCNT) = If(CDbl(cellDataZENKEN3K0012) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN3K0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN3K0012)).ToString("000000000000"))
                    'K0013 保険者台帳4(4K0013)
                    JISYFDW(106, OUTCNT) = If(CDbl(cellDataZENKEN3K0013) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN3K0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN3K0013)).ToString("000000000000"))
                    'K0014 保険者台帳4(4K0014)
                    JISYFDW(107, OUTCNT) = If(CDbl(cellDataZENKEN3K0014) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN3K0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN3K0014)).ToString("000000000000"))
                    'K0015 保険者台帳4(4K0015)
                    JISYFDW(108, OUTCNT) = If(CDbl(cellDataZENKEN3K0015) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN3K0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN3K0015)).ToString("000000000000"))
                    'K0016 保険者台帳4(4K0016)
                    JISYFDW(109, OUTCNT) = If(CDbl(cellDataZENKEN3K0016) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN3K0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN3K0016)).ToString("000000000000"))
                    'K0017 保険者台帳4(4K0017)
                    JISYFDW(110, OUTCNT) = If(CDbl(cellDataZENKEN3K0017) >= 0, "0" & Math.Abs(Decimal.Parse(CStr(CDbl(cellDataZENKEN3K0017) * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(CDbl(cellDataZENKEN3K0017) * 100000))).ToString("000000000000"))
                    'K0018 保険者台帳4(4K0018)
                    JISYFDW(111, OUTCNT) = If(CDbl(cellDataZENKEN3K0018) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN3K0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN3K0018)).ToString("000000000000"))
                    'K0019 保険者台帳4(4K0019)
                    JISYFDW(112, OUTCNT) = If(CDbl(cellDataZENKEN3K0019) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN3K0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN3K0019)).ToString("000000000000"))
                    ''データフィールド 5
                    'K0001 保険者台帳5(5K0001)
                    JISYFDW(51, OUTCNT) = If(LenB(cellDataZENKEN4K0001) < 10, cellDataZENKEN4K0001 & New String(" "c, 10 - LenB(cellDataZENKEN4K0001)), cellDataZENKEN4K0001)
                    'K0011 保険者台帳5(5K0011)
                    JISYFDW(113, OUTCNT) = If(CDbl(cellDataZENKEN4K0011) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN4K0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN4K0011)).ToString("000000000000"))
                    'K0012 保険者台帳5(5K0012)
                    JISYFDW(114, OUTCNT) = If(CDbl(cellDataZENKEN4K0012) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN4K0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN4K0012)).ToString("000000000000"))
                    'K0013 保険者台帳5(5K0013)
                    JISYFDW(115, OUTCNT) = If(CDbl(cellDataZENKEN4K0013) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN4K0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN4K0013)).ToString("000000000000"))
                    'K0014 保険者台帳5(5K0014)
                    JISYFDW(116, OUTCNT) = If(CDbl(cellDataZENKEN4K0014) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN4K0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN4K0014)).ToString("000000000000"))
                    'K0015 保険者台帳5(5K0015)
                    JISYFDW(117, OUTCNT) = If(CDbl(cellDataZENKEN4K0015) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN4K0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN4K0015)).ToString("000000000000"))
                    'K0016 保険者台帳5(5K0016)
                    JISYFDW(118, OUTCNT) = If(CDbl(cellDataZENKEN4K0016) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN4K0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN4K0016)).ToString("000000000000"))
                    'K0017 保険者台帳5(5K0017)
                    JISYFDW(119, OUTCNT) = If(CDbl(cellDataZENKEN4K0017) >= 0, "0" & Math.Abs(Decimal.Parse(CStr(CDbl(cellDataZENKEN4K0017) * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(CDbl(cellDataZENKEN4K0017) * 100000))).ToString("000000000000"))
                    'K0018 保険者台帳5(5K0018)
                    JISYFDW(120, OUTCNT) = If(CDbl(cellDataZENKEN4K0018) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN4K0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN4K0018)).ToString("000000000000"))
                    'K0019 保険者台帳5(5K0019)
                    JISYFDW(121, OUTCNT) = If(CDbl(cellDataZENKEN4K0019) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN4K0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN4K0019)).ToString("000000000000"))
                    ''データフィールド 6
                    'K0001 保険者台帳6(6K0001)
                    JISYFDW(52, OUTCNT) = If(LenB(cellDataZENKEN5K0001) < 10, cellDataZENKEN5K0001 & New String(" "c, 10 - LenB(cellDataZENKEN5K0001)), cellDataZENKEN5K0001)
                    'K0011 保険者台帳6(6K0011)
                    JISYFDW(122, OUTCNT) = If(CDbl(cellDataZENKEN5K0011) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN5K0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN5K0011)).ToString("000000000000"))
                    'K0012 保険者台帳6(6K0012)
                    JISYFDW(123, OUTCNT) = If(CDbl(cellDataZENKEN5K0012) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN5K0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN5K0012)).ToString("000000000000"))
                    'K0013 保険者台帳6(6K0013)
                    JISYFDW(124, OUTCNT) = If(CDbl(cellDataZENKEN5K0013) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN5K0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN5K0013)).ToString("000000000000"))
                    'K0014 保険者台帳6(6K0014)
                    JISYFDW(125, OUTCNT) = If(CDbl(cellDataZENKEN5K0014) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN5K0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN5K0014)).ToString("000000000000"))
                    'K0015 保険者台帳6(6K0015)
                    JISYFDW(126, OUTCNT) = If(CDbl(cellDataZENKEN5K0015) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN5K0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN5K0015)).ToString("000000000000"))
                    'K0016 保険者台帳6(6K0016)
                    JISYFDW(127, OUTCNT) = If(CDbl(cellDataZENKEN5K0016) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN5K0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN5K0016)).ToString("000000000000"))
                    'K0017 保険者台帳6(6K0017)
                    JISYFDW(128, OUTCNT) = If(CDbl(cellDataZENKEN5K0017) >= 0, "0" & Math.Abs(Decimal.Parse(CStr(CDbl(cellDataZENKEN5K0017) * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(CDbl(cellDataZENKEN5K0017) * 100000))).ToString("000000000000"))
                    'K0018 保険者台帳6(6K0018)
                    JISYFDW(129, OUTCNT) = If(CDbl(cellDataZENKEN5K0018) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN5K0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN5K0018)).ToString("000000000000"))
                    'K0019 保険者台帳6(6K0019)
                    JISYFDW(130, OUTCNT) = If(CDbl(cellDataZENKEN5K0019) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN5K0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN5K0019)).ToString("000000000000"))
                    ''データフィールド迄
                    JISYFDW(53, OUTCNT) = If(LenB(cellDataZENKEN6K0001) < 10, cellDataZENKEN6K0001 & New String(" "c, 10 - LenB(cellDataZENKEN6K0001)), cellDataZENKEN6K0001)
                    'K0011
                    JISYFDW(131, OUTCNT) = If(CDbl(cellDataZENKEN6K0011) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN6K0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN6K0011)).ToString("000000000000"))
                    'K0012
                    JISYFDW(132, OUTCNT) = If(CDbl(cellDataZENKEN6K0012) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN6K0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN6K0012)).ToString("000000000000"))
                    'K0013
                    JISYFDW(133, OUTCNT) = If(CDbl(cellDataZENKEN6K0013) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN6K0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN6K0013)).ToString("000000000000"))
                    'K0014
                    JISYFDW(134, OUTCNT) = If(CDbl(cellDataZENKEN6K0014) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN6K0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN6K0014)).ToString("000000000000"))
                    'K0015
                    JISYFDW(135, OUTCNT) = If(CDbl(cellDataZENKEN6K0015) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN6K0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN6K0015)).ToString("000000000000"))
                    'K0016
                    JISYFDW(136, OUTCNT) = If(CDbl(cellDataZENKEN6K0016) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN6K0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN6K0016)).ToString("000000000000"))
                    'K0017
                    JISYFDW(137, OUTCNT) = If(CDbl(cellDataZENKEN6K0017) >= 0, "0" & Math.Abs(Decimal.Parse(CStr(CDbl(cellDataZENKEN6K0017) * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(CDbl(cellDataZENKEN6K0017) * 100000))).ToString("000000000000"))
                    'K0018
                    JISYFDW(138, OUTCNT) = If(CDbl(cellDataZENKEN6K0018) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN6K0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN6K0018)).ToString("000000000000"))
                    'K0019
                    JISYFDW(139, OUTCNT) = If(CDbl(cellDataZENKEN6K0019) >= 0, "0" & Math.Abs(Decimal.Parse(cellDataZENKEN6K0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cellDataZENKEN6K0019)).ToString("000000000000"))

                Loop
            End If


        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as
            ' InnerException, so callers see where the failure came from.
            Throw New Exception("DJOY070111F04 " & ex.Message, ex)
        Finally
            ' Disposes the reader of the last outer row processed, or the reader that was open
            ' when the exception was raised.
            If OdrSql2 IsNot Nothing Then OdrSql2.Dispose()

            ' Runs whether the loop ended normally or an exception was rethrown.
            If OdrSql IsNot Nothing Then
                ' The outer reader is released after the inner one. It is closed whether or not
                ' any row was read.
                OdrSql.Dispose()
            End If

        End Try

        ''終端処理
        DJOY070111F04 = True

        ' Returns the True just assigned. Execution reaches this point only when the Try block
        ' finished without an exception.
        Exit Function

    End Function

End Class
