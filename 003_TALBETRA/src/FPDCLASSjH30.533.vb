' Turns matching rows of JISY08KF721 into fixed-width text records and stores them in the
' class-level two-dimensional array JISYFDW. The first index of JISYFDW is the field and the
' second is the record; OUTCNT holds the index of the last record filled. The method first selects
' the DIV 1 rows for a NENDO range, a TCD, a KBN and optionally one HCD. For each of those rows it
' fetches six sibling rows with DIV 2 to 7 and one JISY08KF722 value that share the same key.
' Codes, names and amounts are each formatted into padded text fields. Queries run through
' dbj.ExecuteSql2 and Refer2 from elsewhere in the class, and each call resets JISYFDW and OUTCNT,
' so callers read them only after this method returns.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' The year bounds are compared as quoted text. The TCD and HCD arguments are sent as the
    ''' numbers Val reads from them, and an empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ means every HCD under the TCD. The
    ''' function returns True once every main row is processed. Any exception is rethrown, so a
    ''' caller never receives the False that is set before the Try block.
    ''' </summary>
    Public Function DJOY070221F01(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        'バッチ用データ出力

        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        ' dr1 is reused for every detail lookup of every main row. It is disposed before each new
        ' query and again in Finally, so only the latest detail reader is ever open alongside dr.
        Dim dr1 As System.Data.Odbc.OdbcDataReader = Nothing
        ' strSQL holds the main query. strSQL1 is rebuilt twice per main row, once for the
        ' sibling-row join and once for the JISY08KF722 lookup.
        Dim strSQL As String = ""
        Dim strSQL1 As String = ""

        ' OUTCNT starts at -1 so that the first increment in the loop gives record index 0. If no
        ' main row matches, it stays -1, which tells callers that nothing was produced.
        OUTCNT = -1
        ' JISYFDW is reset to field slots 0 to 200 for a single record column. Records occupy the
        ' second index because ReDim Preserve can only grow the last dimension. Any field this
        ' method never assigns stays Nothing.
        ReDim JISYFDW(200, 0)

        ' The loop reads the main row through the tb1_ aliases. tb1_NENDO, tb1_TCD, tb1_HCD and
        ' tb1_KBN also form the key that the two lookups use to find the matching rows.
        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        strSQL = strSQL & ", tb1.NENDO  As tb1_NENDO "
        strSQL = strSQL & ", tb1.TCD  As tb1_TCD "
        strSQL = strSQL & ", tb1.HCD  As tb1_HCD "
        strSQL = strSQL & ", tb1.KBN As tb1_KBN"
        strSQL = strSQL & ", tb1.J0001 As tb1_J0001"
        strSQL = strSQL & ", tb1.J0011 As tb1_J0011"
        strSQL = strSQL & ", tb1.J0012 As tb1_J0012"
        strSQL = strSQL & ", tb1.J0013 As tb1_J0013"
        strSQL = strSQL & ", tb1.J0014 As tb1_J0014"
        strSQL = strSQL & ", tb1.J0015 As tb1_J0015"
        strSQL = strSQL & ", tb1.J0016 As tb1_J0016"
        strSQL = strSQL & ", tb1.J0017 As tb1_J0017"
        strSQL = strSQL & ", tb1.J0018 As tb1_J0018"
        strSQL = strSQL & ", tb1.J0019 As tb1_J0019"
        strSQL = strSQL & ", tb1.KBN  As tb1_KBN "
        ' Only rows of this table are read here. The sibling rows come from the same table later,
        ' distinguished only by DIV.
        strSQL = strSQL & " from JISY08KF721 As tb1 "

        ' The two branches differ only in the extra HCD condition, so any other change to the
        ' filter must be made in both.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then

            ' Each apostrophe in the year and KBN arguments is doubled so it stays inside its
            ' quoted literal. Val turns the TCD argument into a number, so "13" and "013" both
            ' send 13, and text with no leading digits sends 0. A row is kept only if it has DIV 1
            ' and a matching 保険者マスタ entry, if 報告マスタ holds J_FPD 1 for its TCD and HCD, and if its
            ' HCD is not one of the texts 901 to 914.
            strSQL = strSQL & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'   " & _
                    "and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "  " & _
                    "and   tb1.DIV=1 " & _
                    "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  " & _
                    "and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 " & _
                    "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')   " & _
                    "and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"

        Else

            ' Here the chosen HCD is written unquoted as the number Val reads, so "007" is sent as
            ' 7. The 901 to 914 exclusion still compares HCD against quoted text.
            strSQL = strSQL & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'   " & _
                    "and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "   " & _
                    "and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & "   " & _
                    "and   tb1.DIV=1 " & _
                    "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  " & _
                    "and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 " & _
                    "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')   " & _
                    "and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"

        End If

        ' False is the value in place until the final assignment after the Try block. Since
        ' failures leave through the rethrow, the function ends with True whenever it returns
        ' normally.
        DJOY070221F01 = False

        Try

            ' dr stays open for the whole loop while the detail queries run through dr1 for each
            ' row.
            dr = dbj.ExecuteSql2(strSQL)
            ' With no matching rows, control goes straight to Finally and the function returns
            ' True with OUTCNT still at -1.
            If dr.HasRows Then
                Do While dr.Read

                    ' NENDO is converted to a Date here and later reformatted as yyyy/MM/dd text
                    ' for the lookups. For example, 1 April 2023 becomes '2023/04/01' in both
                    ' WHERE clauses.
                    Dim gNENDO As Date = dr.Item("tb1_NENDO")

                    ' This query selects the same ten columns, J0001 and J0011 to J0019, from six
                    ' aliases of one table. Each alias stands for one DIV row of the current key.
                    strSQL1 = ""
                    strSQL1 = strSQL1 & "SELECT "
                    strSQL1 = strSQL1 & "t1.J0001 As t1_J0001"
                    strSQL1 = strSQL1 & ",t1.J0011 As t1_J0011"
                    strSQL1 = strSQL1 & ",t1.J0012 As t1_J0012"
                    strSQL1 = strSQL1 & ",t1.J0013 As t1_J0013"
                    strSQL1 = strSQL1 & ",t1.J0014 As t1_J0014"
                    strSQL1 = strSQL1 & ",t1.J0015 As t1_J0015"
                    strSQL1 = strSQL1 & ",t1.J0016 As t1_J0016"
                    strSQL1 = strSQL1 & ",t1.J0017 As t1_J0017"
                    strSQL1 = strSQL1 & ",t1.J0018 As t1_J0018"
                    strSQL1 = strSQL1 & ",t1.J0019 As t1_J0019"
                    strSQL1 = strSQL1 & ",t2.J0001 As t2_J0001"
                    strSQL1 = strSQL1 & ",t2.J0011 As t2_J0011"
                    strSQL1 = strSQL1 & ",t2.J0012 As t2_J0012"
                    strSQL1 = strSQL1 & ",t2.J0013 As t2_J0013"
                    strSQL1 = strSQL1 & ",t2.J0014 As t2_J0014"
                    strSQL1 = strSQL1 & ",t2.J0015 As t2_J0015"
                    strSQL1 = strSQL1 & ",t2.J0016 As t2_J0016"
                    strSQL1 = strSQL1 & ",t2.J0017 As t2_J0017"
                    strSQL1 = strSQL1 & ",t2.J0018 As t2_J0018"
                    strSQL1 = strSQL1 & ",t2.J0019 As t2_J0019"
                    strSQL1 = strSQL1 & ",t3.J0001 As t3_J0001"
                    strSQL1 = strSQL1 & ",t3.J0011 As t3_J0011"
                    strSQL1 = strSQL1 & ",t3.J0012 As t3_J0012"
                    strSQL1 = strSQL1 & ",t3.J0013 As t3_J0013"
                    strSQL1 = strSQL1 & ",t3.J0014 As t3_J0014"
                    strSQL1 = strSQL1 & ",t3.J0015 As t3_J0015"
                    strSQL1 = strSQL1 & ",t3.J0016 As t3_J0016"
                    strSQL1 = strSQL1 & ",t3.J0017 As t3_J0017"
                    strSQL1 = strSQL1 & ",t3.J0018 As t3_J0018"
                    strSQL1 = strSQL1 & ",t3.J0019 As t3_J0019"
                    strSQL1 = strSQL1 & ",t4.J0001 As t4_J0001"
                    strSQL1 = strSQL1 & ",t4.J0011 As t4_J0011"
                    strSQL1 = strSQL1 & ",t4.J0012 As t4_J0012"
                    strSQL1 = strSQL1 & ",t4.J0013 As t4_J0013"
                    strSQL1 = strSQL1 & ",t4.J0014 As t4_J0014"
                    strSQL1 = strSQL1 & ",t4.J0015 As t4_J0015"
                    strSQL1 = strSQL1 & ",t4.J0016 As t4_J0016"
                    strSQL1 = strSQL1 & ",t4.J0017 As t4_J0017"
                    strSQL1 = strSQL1 & ",t4.J0018 As t4_J0018"
                    strSQL1 = strSQL1 & ",t4.J0019 As t4_J0019"
                    strSQL1 = strSQL1 & ",t5.J0001 As t5_J0001"
                    strSQL1 = strSQL1 & ",t5.J0011 As t5_J0011"
                    strSQL1 = strSQL1 & ",t5.J0012 As t5_J0012"
                    strSQL1 = strSQL1 & ",t5.J0013 As t5_J0013"
                    strSQL1 = strSQL1 & ",t5.J0014 As t5_J0014"
                    strSQL1 = strSQL1 & ",t5.J0015 As t5_J0015"
                    strSQL1 = strSQL1 & ",t5.J0016 As t5_J0016"
                    strSQL1 = strSQL1 & ",t5.J0017 As t5_J0017"
                    strSQL1 = strSQL1 & ",t5.J0018 As t5_J0018"
                    strSQL1 = strSQL1 & ",t5.J0019 As t5_J0019"
                    strSQL1 = strSQL1 & ",t6.J0001 As t6_J0001"
                    strSQL1 = strSQL1 & ",t6.J0011 As t6_J0011"
                    strSQL1 = strSQL1 & ",t6.J0012 As t6_J0012"
                    strSQL1 = strSQL1 & ",t6.J0013 As t6_J0013"
                    strSQL1 = strSQL1 & ",t6.J0014 As t6_J0014"
                    strSQL1 = strSQL1 & ",t6.J0015 As t6_J0015"
                    strSQL1 = strSQL1 & ",t6.J0016 As t6_J0016"
                    strSQL1 = strSQL1 & ",t6.J0017 As t6_J0017"
                    strSQL1 = strSQL1 & ",t6.J0018 As t6_J0018"
                    strSQL1 = strSQL1 & ",t6.J0019 As t6_J0019"
                    strSQL1 = strSQL1 & " FROM "

                    ' This is a six-way self-join of JISY08KF721, where each copy is later
                    ' restricted to its own DIV value.
                    strSQL1 = strSQL1 & "JISY08KF721 As t1,"
                    strSQL1 = strSQL1 & "JISY08KF721 As t2,"
                    strSQL1 = strSQL1 & "JISY08KF721 As t3,"
                    strSQL1 = strSQL1 & "JISY08KF721 As t4,"
                    strSQL1 = strSQL1 & "JISY08KF721 As t5,"
                    strSQL1 = strSQL1 & "JISY08KF721 As t6"

                    strSQL1 = strSQL1 & " WHERE "
                    ' Every alias is tied to t1 on NENDO, TCD, HCD and KBN. Because this is an
                    ' inner join, a row comes back only when all six DIV rows exist. If any one is
                    ' missing, the whole lookup returns nothing and every slot keeps its start
                    ' value.
                    strSQL1 = strSQL1 & "t1.NENDO = t2.NENDO AND "
                    strSQL1 = strSQL1 & "t1.TCD   = t2.TCD AND "
                    strSQL1 = strSQL1 & "t1.HCD   = t2.HCD AND "
                    strSQL1 = strSQL1 & "t1.KBN = t2.KBN AND "

                    strSQL1 = strSQL1 & "t1.NENDO = t3.NENDO AND "
                    strSQL1 = strSQL1 & "t1.TCD   = t3.TCD AND "
                    strSQL1 = strSQL1 & "t1.HCD   = t3.HCD AND "
                    strSQL1 = strSQL1 & "t1.KBN = t3.KBN AND "

                    strSQL1 = strSQL1 & "t1.NENDO = t4.NENDO AND "
                    strSQL1 = strSQL1 & "t1.TCD   = t4.TCD AND "
                    strSQL1 = strSQL1 & "t1.HCD   = t4.HCD AND "
                    strSQL1 = strSQL1 & "t1.KBN = t4.KBN AND "

                    strSQL1 = strSQL1 & "t1.NENDO = t5.NENDO AND "
                    strSQL1 = strSQL1 & "t1.TCD   = t5.TCD AND "
                    strSQL1 = strSQL1 & "t1.HCD   = t5.HCD AND "
                    strSQL1 = strSQL1 & "t1.KBN = t5.KBN AND "

                    strSQL1 = strSQL1 & "t1.NENDO = t6.NENDO AND "
                    strSQL1 = strSQL1 & "t1.TCD   = t6.TCD AND "
                    strSQL1 = strSQL1 & "t1.HCD   = t6.HCD AND "
                    strSQL1 = strSQL1 & "t1.KBN = t6.KBN AND "

                    ' The key values are taken from the current main row. TCD and HCD go in
                    ' unquoted, while NENDO and KBN are quoted.
                    strSQL1 = strSQL1 & _
                            " t1.NENDO='" & gNENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & dr.Item("tb1_TCD") & " AND t1.HCD=" & dr.Item("tb1_HCD") & " AND t1.KBN   = '" & dr.Item("tb1_KBN") & "'"
                    ' The DIV values are written as sums, so t1 must have DIV 2 and t6 must have
                    ' DIV 7. In general, alias tN reads the row whose DIV is N+1.
                    strSQL1 = strSQL1 & " AND t1.DIV=01+1 AND t2.DIV=02+1 AND t3.DIV=03+1 AND t4.DIV=04+1 AND t5.DIV=05+1 AND t6.DIV=06+1"

                    ' On the first main row dr1 is still Nothing. On later rows, the reader from
                    ' the previous row's JISY08KF722 lookup is closed here.
                    If dr1 IsNot Nothing Then dr1.Dispose()
                    dr1 = dbj.ExecuteSql2(strSQL1)

                    ' In the names TpXyyy, X is the alias number minus one and yyy is the column
                    ' suffix. For example, Tp0011 holds t1_J0011 and Tp3015 holds t4_J0015.
                    Dim Tp0001 As String
                    Dim Tp0011 As String
                    Dim Tp0012 As String
                    Dim Tp0013 As String
                    Dim Tp0014 As String
                    Dim Tp0015 As String
                    Dim Tp0016 As String
                    Dim Tp0017 As String
                    Dim Tp0018 As String
                    Dim Tp0019 As String

                    ' strT has slots 0 to 60. The preset list skips indexes 0, 7, 10, 17 and so on
                    ' (the J0001 and J0017 positions of each block) as well as 60. Those slots
                    ' stay Nothing unless the detail row supplies a non-NULL value.
                    Dim strT(60) As String
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        strT(k) = "0"
                    Next

                    ' Read is called once, so if duplicate keys make the join return several rows,
                    ' only the first one is used.
                    If dr1.HasRows AndAlso dr1.Read() Then
                        ' Column J0001 maps to offset 0 and J0011 to J0019 map to offsets 1 to 9.
                        ' Detail alias tN adds (N-1)*10, so t3_J0014 lands in strT(24). With no
                        ' detail row every slot keeps its start value ("0" for the amounts), and a
                        ' NULL column leaves its own slot at its start value.
                        If Not IsDBNull(dr1.Item("t1_J0001")) Then strT(0) = dr1.Item("t1_J0001")
                        If Not IsDBNull(dr1.Item("t1_J0011")) Then strT(1) = dr1.Item("t1_J0011")
                        If Not IsDBNull(dr1.Item("t1_J0012")) Then strT(2) = dr1.Item("t1_J0012")
                        If Not IsDBNull(dr1.Item("t1_J0013")) Then strT(3) = dr1.Item("t1_J0013")
                        If Not IsDBNull(dr1.Item("t1_J0014")) Then strT(4) = dr1.Item("t1_J0014")
                        If Not IsDBNull(dr1.Item("t1_J0015")) Then strT(5) = dr1.Item("t1_J0015")
                        If Not IsDBNull(dr1.Item("t1_J0016")) Then strT(6) = dr1.Item("t1_J0016")
                        If Not IsDBNull(dr1.Item("t1_J0017")) Then strT(7) = dr1.Item("t1_J0017")
                        If Not IsDBNull(dr1.Item("t1_J0018")) Then strT(8) = dr1.Item("t1_J0018")
                        If Not IsDBNull(dr1.Item("t1_J0019")) Then strT(9) = dr1.Item("t1_J0019")

                        If Not IsDBNull(dr1.Item("t2_J0001")) Then strT(10) = dr1.Item("t2_J0001")
                        If Not IsDBNull(dr1.Item("t2_J0011")) Then strT(11) = dr1.Item("t2_J0011")
                        If Not IsDBNull(dr1.Item("t2_J0012")) Then strT(12) = dr1.Item("t2_J0012")
                        If Not IsDBNull(dr1.Item("t2_J0013")) Then strT(13) = dr1.Item("t2_J0013")
                        If Not IsDBNull(dr1.Item("t2_J0014")) Then strT(14) = dr1.Item("t2_J0014")
                        If Not IsDBNull(dr1.Item("t2_J0015")) Then strT(15) = dr1.Item("t2_J0015")
                        If Not IsDBNull(dr1.Item("t2_J0016")) Then strT(16) = dr1.Item("t2_J0016")
                        If Not IsDBNull(dr1.Item("t2_J0017")) Then strT(17) = dr1.Item("t2_J0017")
                        If Not IsDBNull(dr1.Item("t2_J0018")) Then strT(18) = dr1.Item("t2_J0018")
                        If Not IsDBNull(dr1.Item("t2_J0019")) Then strT(19) = dr1.Item("t2_J0019")

                        If Not IsDBNull(dr1.Item("t3_J0001")) Then strT(20) = dr1.Item("t3_J0001")
                        If Not IsDBNull(dr1.Item("t3_J0011")) Then strT(21) = dr1.Item("t3_J0011")
                        If Not IsDBNull(dr1.Item("t3_J0012")) Then strT(22) = dr1.Item("t3_J0012")
                        If Not IsDBNull(dr1.Item("t3_J0013")) Then strT(23) = dr1.Item("t3_J0013")
                        If Not IsDBNull(dr1.Item("t3_J0014")) Then strT(24) = dr1.Item("t3_J0014")
                        If Not IsDBNull(dr1.Item("t3_J0015")) Then strT(25) = dr1.Item("t3_J0015")
                        If Not IsDBNull(dr1.Item("t3_J0016")) Then strT(26) = dr1.Item("t3_J0016")
                        If Not IsDBNull(dr1.Item("t3_J0017")) Then strT(27) = dr1.Item("t3_J0017")
                        If Not IsDBNull(dr1.Item("t3_J0018")) Then strT(28) = dr1.Item("t3_J0018")
                        If Not IsDBNull(dr1.Item("t3_J0019")) Then strT(29) = dr1.Item("t3_J0019")

                        If Not IsDBNull(dr1.Item("t4_J0001")) Then strT(30) = dr1.Item("t4_J0001")
                        If Not IsDBNull(dr1.Item("t4_J0011")) Then strT(31) = dr1.Item("t4_J0011")
                        If Not IsDBNull(dr1.Item("t4_J0012")) Then strT(32) = dr1.Item("t4_J0012")
                        If Not IsDBNull(dr1.Item("t4_J0013")) Then strT(33) = dr1.Item("t4_J0013")
                        If Not IsDBNull(dr1.Item("t4_J0014")) Then strT(34) = dr1.Item("t4_J0014")
                        If Not IsDBNull(dr1.Item("t4_J0015")) Then strT(35) = dr1.Item("t4_J0015")
                        If Not IsDBNull(dr1.Item("t4_J0016")) Then strT(36) = dr1.Item("t4_J0016")
                        If Not IsDBNull(dr1.Item("t4_J0017")) Then strT(37) = dr1.Item("t4_J0017")
                        If Not IsDBNull(dr1.Item("t4_J0018")) Then strT(38) = dr1.Item("t4_J0018")
                        If Not IsDBNull(dr1.Item("t4_J0019")) Then strT(39) = dr1.Item("t4_J0019")

                        If Not IsDBNull(dr1.Item("t5_J0001")) Then strT(40) = dr1.Item("t5_J0001")
                        If Not IsDBNull(dr1.Item("t5_J0011")) Then strT(41) = dr1.Item("t5_J0011")
                        If Not IsDBNull(dr1.Item("t5_J0012")) Then strT(42) = dr1.Item("t5_J0012")
                        If Not IsDBNull(dr1.Item("t5_J0013")) Then strT(43) = dr1.Item("t5_J0013")
                        If Not IsDBNull(dr1.Item("t5_J0014")) Then strT(44) = dr1.Item("t5_J0014")
                        If Not IsDBNull(dr1.Item("t5_J0015")) Then strT(45) = dr1.Item("t5_J0015")
                        If Not IsDBNull(dr1.Item("t5_J0016")) Then strT(46) = dr1.Item("t5_J0016")
                        If Not IsDBNull(dr1.Item("t5_J0017")) Then strT(47) = dr1.Item("t5_J0017")
                        If Not IsDBNull(dr1.Item("t5_J0018")) Then strT(48) = dr1.Item("t5_J0018")
                        If Not IsDBNull(dr1.Item("t5_J0019")) Then strT(49) = dr1.Item("t5_J0019")

                        If Not IsDBNull(dr1.Item("t6_J0001")) Then strT(50) = dr1.Item("t6_J0001")
                        If Not IsDBNull(dr1.Item("t6_J0011")) Then strT(51) = dr1.Item("t6_J0011")
                        If Not IsDBNull(dr1.Item("t6_J0012")) Then strT(52) = dr1.Item("t6_J0012")
                        If Not IsDBNull(dr1.Item("t6_J0013")) Then strT(53) = dr1.Item("t6_J0013")
                        If Not IsDBNull(dr1.Item("t6_J0014")) Then strT(54) = dr1.Item("t6_J0014")
                        If Not IsDBNull(dr1.Item("t6_J0015")) Then strT(55) = dr1.Item("t6_J0015")
                        If Not IsDBNull(dr1.Item("t6_J0016")) Then strT(56) = dr1.Item("t6_J0016")
                        If Not IsDBNull(dr1.Item("t6_J0017")) Then strT(57) = dr1.Item("t6_J0017")
                        If Not IsDBNull(dr1.Item("t6_J0018")) Then strT(58) = dr1.Item("t6_J0018")
                        If Not IsDBNull(dr1.Item("t6_J0019")) Then strT(59) = dr1.Item("t6_J0019")

                    End If

                    ' The first block, slots 0 to 9, comes from alias t1, the DIV 2 row.
                    Tp0001 = strT(0)
                    Tp0011 = strT(1)
                    Tp0012 = strT(2)
                    Tp0013 = strT(3)
                    Tp0014 = strT(4)
                    Tp0015 = strT(5)
                    Tp0016 = strT(6)
                    Tp0017 = strT(7)
                    Tp0018 = strT(8)
                    Tp0019 = strT(9)

                    Dim Tp1001 As String
                    Dim Tp1011 As String
                    Dim Tp1012 As String
                    Dim Tp1013 As String
                    Dim Tp1014 As String
                    Dim Tp1015 As String
                    Dim Tp1016 As String
                    Dim Tp1017 As String
                    Dim Tp1018 As String
                    Dim Tp1019 As String

                    ' Slots 10 to 19 come from alias t2, the DIV 3 row.
                    Tp1001 = strT(10)
                    Tp1011 = strT(11)
                    Tp1012 = strT(12)
                    Tp1013 = strT(13)
                    Tp1014 = strT(14)
                    Tp1015 = strT(15)
                    Tp1016 = strT(16)
                    Tp1017 = strT(17)
                    Tp1018 = strT(18)
                    Tp1019 = strT(19)

                    Dim Tp2001 As String
                    Dim Tp2011 As String
                    Dim Tp2012 As String
                    Dim Tp2013 As String
                    Dim Tp2014 As String
                    Dim Tp2015 As String
                    Dim Tp2016 As String
                    Dim Tp2017 As String
                    Dim Tp2018 As String
                    Dim Tp2019 As String

                    ' Slots 20 to 29 come from alias t3, the DIV 4 row.
                    Tp2001 = strT(20)
                    Tp2011 = strT(21)
                    Tp2012 = strT(22)
                    Tp2013 = strT(23)
                    Tp2014 = strT(24)
                    Tp2015 = strT(25)
                    Tp2016 = strT(26)
                    Tp2017 = strT(27)
                    Tp2018 = strT(28)
                    Tp2019 = strT(29)

                    Dim Tp3001 As String
                    Dim Tp3011 As String
                    Dim Tp3012 As String
                    Dim Tp3013 As String
                    Dim Tp3014 As String
                    Dim Tp3015 As String
                    Dim Tp3016 As String
                    Dim Tp3017 As String
                    Dim Tp3018 As String
                    Dim Tp3019 As String

                    ' Slots 30 to 39 come from alias t4, the DIV 5 row.
                    Tp3001 = strT(30)
                    Tp3011 = strT(31)
                    Tp3012 = strT(32)
                    Tp3013 = strT(33)
                    Tp3014 = strT(34)
                    Tp3015 = strT(35)
                    Tp3016 = strT(36)
                    Tp3017 = strT(37)
                    Tp3018 = strT(38)
                    Tp3019 = strT(39)

                    Dim Tp4001 As String
                    Dim Tp4011 As String
                    Dim Tp4012 As String
                    Dim Tp4013 As String
                    Dim Tp4014 As String
                    Dim Tp4015 As String
                    Dim Tp4016 As String
                    Dim Tp4017 As String
                    Dim Tp4018 As String
                    Dim Tp4019 As String

                    ' Slots 40 to 49 come from alias t5, the DIV 6 row.
                    Tp4001 = strT(40)
                    Tp4011 = strT(41)
                    Tp4012 = strT(42)
                    Tp4013 = strT(43)
                    Tp4014 = strT(44)
                    Tp4015 = strT(45)
                    Tp4016 = strT(46)
                    Tp4017 = strT(47)
                    Tp4018 = strT(48)
                    Tp4019 = strT(49)

                    Dim Tp5001 As String
                    Dim Tp5011 As String
                    Dim Tp5012 As String
                    Dim Tp5013 As String
                    Dim Tp5014 As String
                    Dim Tp5015 As String
                    Dim Tp5016 As String
                    Dim Tp5017 As String
                    Dim Tp5018 As String
                    Dim Tp5019 As String

                    ' Slots 50 to 59 come from alias t6, the DIV 7 row.
                    Tp5001 = strT(50)
                    Tp5011 = strT(51)
                    Tp5012 = strT(52)
                    Tp5013 = strT(53)
                    Tp5014 = strT(54)
                    Tp5015 = strT(55)
                    Tp5016 = strT(56)
                    Tp5017 = strT(57)
                    Tp5018 = strT(58)
                    Tp5019 = strT(59)

                    '-----追加分↓
                    strSQL1 = ""
                    ' The second lookup reads J0151 from JISY08KF722 for the same NENDO, TCD, HCD
                    ' and KBN, with no DIV condition.
                    strSQL1 = strSQL1 & "SELECT "
                    strSQL1 = strSQL1 & "t1.J0151 As t1_J0151"
                    strSQL1 = strSQL1 & " FROM "
                    strSQL1 = strSQL1 & "JISY08KF722 As t1"

                    strSQL1 = strSQL1 & " WHERE " & _
                            " t1.NENDO='" & gNENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & dr.Item("tb1_TCD") & " AND t1.HCD=" & dr.Item("tb1_HCD") & " AND t1.KBN   = '" & dr.Item("tb1_KBN") & "'"

                    ' The sibling-row reader is closed before the JISY08KF722 query reuses dr1.
                    If dr1 IsNot Nothing Then dr1.Dispose()
                    dr1 = dbj.ExecuteSql2(strSQL1)

                    ' ReDim without Preserve replaces strT with a fresh two-slot array of Nothing.
                    ' The detail values are therefore lost here, which is why they are copied into
                    ' the Tp variables first.
                    ReDim strT(1)
                    ' Only the first JISY08KF722 row is used, and when none exists strT(0) stays
                    ' Nothing.
                    If dr1.HasRows AndAlso dr1.Read() Then
                        If Not IsDBNull(dr1.Item("t1_J0151")) Then strT(0) = dr1.Item("t1_J0151")
                    End If

                    ' Tp0021 holds the J0151 value, or Nothing when there is no row or the column
                    ' is NULL.
                    Dim Tp0021 As String = strT(0)

                    '↑ここまで

                    Dim FP0001 As String = Tp0001
                    ' Each FP variable repeats the matching Tp value unchanged, so FP1001 is
                    ' t2_J0001 and FP5019 is t6_J0019.
                    Dim FP1001 As String = Tp1001
                    Dim FP2001 As String = Tp2001
                    Dim FP3001 As String = Tp3001
                    Dim FP4001 As String = Tp4001
                    Dim FP5001 As String = Tp5001

                    Dim FP0011 As String = Tp0011
                    Dim FP1011 As String = Tp1011
                    Dim FP2011 As String = Tp2011
                    Dim FP3011 As String = Tp3011
                    Dim FP4011 As String = Tp4011
                    Dim FP5011 As String = Tp5011

                    Dim FP0012 As String = Tp0012
                    Dim FP1012 As String = Tp1012
                    Dim FP2012 As String = Tp2012
                    Dim FP3012 As String = Tp3012
                    Dim FP4012 As String = Tp4012
                    Dim FP5012 As String = Tp5012

                    Dim FP0013 As String = Tp0013
                    Dim FP1013 As String = Tp1013
                    Dim FP2013 As String = Tp2013
                    Dim FP3013 As String = Tp3013
                    Dim FP4013 As String = Tp4013
                    Dim FP5013 As String = Tp5013

                    Dim FP0014 As String = Tp0014
                    Dim FP1014 As String = Tp1014
                    Dim FP2014 As String = Tp2014
                    Dim FP3014 As String = Tp3014
                    Dim FP4014 As String = Tp4014
                    Dim FP5014 As String = Tp5014

                    Dim FP0015 As String = Tp0015
                    Dim FP1015 As String = Tp1015
                    Dim FP2015 As String = Tp2015
                    Dim FP3015 As String = Tp3015
                    Dim FP4015 As String = Tp4015
                    Dim FP5015 As String = Tp5015

                    Dim FP0016 As String = Tp0016
                    Dim FP1016 As String = Tp1016
                    Dim FP2016 As String = Tp2016
                    Dim FP3016 As String = Tp3016
                    Dim FP4016 As String = Tp4016
                    Dim FP5016 As String = Tp5016

                    Dim FP0017 As String = Tp0017
                    Dim FP1017 As String = Tp1017
                    Dim FP2017 As String = Tp2017
                    Dim FP3017 As String = Tp3017
                    Dim FP4017 As String = Tp4017
                    Dim FP5017 As String = Tp5017

                    Dim FP0018 As String = Tp0018
                    Dim FP1018 As String = Tp1018
                    Dim FP2018 As String = Tp2018
                    Dim FP3018 As String = Tp3018
                    Dim FP4018 As String = Tp4018
                    Dim FP5018 As String = Tp5018

                    Dim FP0019 As String = Tp0019
                    Dim FP1019 As String = Tp1019
                    Dim FP2019 As String = Tp2019
                    Dim FP3019 As String = Tp3019
                    Dim FP4019 As String = Tp4019
                    Dim FP5019 As String = Tp5019

                    ' The index is advanced before the array grows, so the new record's column is
                    ' always OUTCNT.
                    OUTCNT = OUTCNT + 1

                    ' Each ReDim Preserve adds one record column and keeps fields 0 to 200 of all
                    ' earlier records. The whole array is reallocated on every main row.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' The NENDO value is parsed as a date and reduced to a two-digit year, so
                    ' 2023/04/01 gives "23".
                    JISYFDW(0, OUTCNT) = Date.Parse(dr.Item("tb1_NENDO")).ToString("yy")
                    ' The "00" format sets a minimum width, not a maximum. A TCD of 5 gives "05",
                    ' while 123 would give "123".
                    JISYFDW(1, OUTCNT) = Val(dr.Item("tb1_TCD")).ToString("00")
                    ' An HCD of 7 gives "007", and 1234 would come out as four digits.
                    JISYFDW(2, OUTCNT) = Val(dr.Item("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "01"
                    ' This field is today's date at the moment the row is written, in yyMMdd form;
                    ' 9 March 2024 gives "240309".
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' Refer2 reads the DIV column of 保険者マスタ for this HCD and TCD. Its result
                    ' passes through Val and the "0" format, so text with no leading number
                    ' becomes "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr.Item("tb1_HCD") & " and TCD=" & dr.Item("tb1_TCD"))).ToString("0")
                    ' Field 6 is filled with 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)

                    ' J0151 is multiplied by 100,000,000 and written as a sign character followed
                    ' by at least twelve digits. For example, 0.0125 gives "0000001250000" and
                    ' -0.5 gives "-000050000000". Any fraction left after scaling is rounded away
                    ' by the integer format.
                    JISYFDW(140, OUTCNT) = If(CDbl(Tp0021) >= 0, "0" & (Math.Abs(Decimal.Parse(CDbl(Tp0021) * 100000000))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(CDbl(Tp0021) * 100000000))).ToString("000000000000"))

                    ' The main row's J0001 gets 10 minus LenB of it in trailing spaces when LenB
                    ' is under 10. A value with LenB 6 therefore gains four spaces, and longer
                    ' values pass through uncut.
                    JISYFDW(47, OUTCNT) = If(LenB(dr.Item("tb1_J0001")) < 10, dr.Item("tb1_J0001") & New String(" "c, 10 - LenB(dr.Item("tb1_J0001"))), dr.Item("tb1_J0001"))

                    ' Each DIV 1 amount becomes a sign character, "0" for zero or positive and "-"
                    ' for negative, followed by its absolute value zero-padded to twelve digits.
                    ' For example, 1234 gives "0000000001234" and -56 gives "-000000000056".
                    ' Amounts from J0011 to J0019 fill fields 77 to 85 in order.
                    JISYFDW(77, OUTCNT) = If(dr.Item("tb1_J0011") >= 0, "0" & (Math.Abs(Decimal.Parse(dr.Item("tb1_J0011")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr.Item("tb1_J0011")))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(dr.Item("tb1_J0012") >= 0, "0" & (Math.Abs(Decimal.Parse(dr.Item("tb1_J0012")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr.Item("tb1_J0012")))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(dr.Item("tb1_J0013") >= 0, "0" & (Math.Abs(Decimal.Parse(dr.Item("tb1_J0013")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr.Item("tb1_J0013")))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(dr.Item("tb1_J0014") >= 0, "0" & (Math.Abs(Decimal.Parse(dr.Item("tb1_J0014")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr.Item("tb1_J0014")))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(dr.Item("tb1_J0015") >= 0, "0" & (Math.Abs(Decimal.Parse(dr.Item("tb1_J0015")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr.Item("tb1_J0015")))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(dr.Item("tb1_J0016") >= 0, "0" & (Math.Abs(Decimal.Parse(dr.Item("tb1_J0016")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr.Item("tb1_J0016")))).ToString("000000000000"))
                    ' J0017 alone is first scaled by 100,000, so 1.5 becomes 150000 and is written
                    ' as "0000000150000". Every block's J0017 field gets the same treatment.
                    JISYFDW(83, OUTCNT) = If(dr.Item("tb1_J0017") >= 0, "0" & (Math.Abs(Decimal.Parse(dr.Item("tb1_J0017") * 100000))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr.Item("tb1_J0017") * 100000))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(dr.Item("tb1_J0018") >= 0, "0" & (Math.Abs(Decimal.Parse(dr.Item("tb1_J0018")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr.Item("tb1_J0018")))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(dr.Item("tb1_J0019") >= 0, "0" & (Math.Abs(Decimal.Parse(dr.Item("tb1_J0019")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dr.Item("tb1_J0019")))).ToString("000000000000"))

                    ' J0001 of the six sibling blocks fills fields 48 to 53. Their nine amounts
                    ' start at field 86 and advance by nine per block, so alias tN begins at 77 +
                    ' 9N.
                    JISYFDW(48, OUTCNT) = If(LenB(FP0001) < 10, FP0001 & New String(" "c, 10 - LenB(FP0001)), FP0001)

                    ' CDbl chooses the sign from the string, and Decimal.Parse gives the digits. A
                    ' slot that kept its preset "0" is written as "0000000000000".
                    JISYFDW(86, OUTCNT) = If(CDbl(FP0011) >= 0, "0" & (Math.Abs(Decimal.Parse(FP0011))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP0011))).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(CDbl(FP0012) >= 0, "0" & (Math.Abs(Decimal.Parse(FP0012))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP0012))).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(CDbl(FP0013) >= 0, "0" & (Math.Abs(Decimal.Parse(FP0013))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP0013))).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(CDbl(FP0014) >= 0, "0" & (Math.Abs(Decimal.Parse(FP0014))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP0014))).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(CDbl(FP0015) >= 0, "0" & (Math.Abs(Decimal.Parse(FP0015))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP0015))).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(CDbl(FP0016) >= 0, "0" & (Math.Abs(Decimal.Parse(FP0016))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP0016))).ToString("000000000000"))
                    ' The string is scaled by 100,000 through late-bound numeric conversion before
                    ' parsing, the same as the DIV 1 J0017 field.
                    JISYFDW(92, OUTCNT) = If(CDbl(FP0017) >= 0, "0" & (Math.Abs(Decimal.Parse(FP0017 * 100000))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP0017 * 100000))).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(CDbl(FP0018) >= 0, "0" & (Math.Abs(Decimal.Parse(FP0018))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP0018))).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(CDbl(FP0019) >= 0, "0" & (Math.Abs(Decimal.Parse(FP0019))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP0019))).ToString("000000000000"))

                    ' The t2 block (DIV 3) writes its J0001 to field 49 and its amounts to fields
                    ' 95 to 103.
                    JISYFDW(49, OUTCNT) = If(LenB(FP1001) < 10, FP1001 & New String(" "c, 10 - LenB(FP1001)), FP1001)

                    JISYFDW(95, OUTCNT) = If(CDbl(FP1011) >= 0, "0" & (Math.Abs(Decimal.Parse(FP1011))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP1011))).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(CDbl(FP1012) >= 0, "0" & (Math.Abs(Decimal.Parse(FP1012))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP1012))).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(CDbl(FP1013) >= 0, "0" & (Math.Abs(Decimal.Parse(FP1013))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP1013))).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(CDbl(FP1014) >= 0, "0" & (Math.Abs(Decimal.Parse(FP1014))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP1014))).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(CDbl(FP1015) >= 0, "0" & (Math.Abs(Decimal.Parse(FP1015))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP1015))).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(CDbl(FP1016) >= 0, "0" & (Math.Abs(Decimal.Parse(FP1016))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP1016))).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(CDbl(FP1017) >= 0, "0" & (Math.Abs(Decimal.Parse(FP1017 * 100000))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP1017 * 100000))).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(CDbl(FP1018) >= 0, "0" & (Math.Abs(Decimal.Parse(FP1018))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP1018))).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(CDbl(FP1019) >= 0, "0" & (Math.Abs(Decimal.Parse(FP1019))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP1019))).ToString("000000000000"))

                    ' The t3 block (DIV 4) writes its J0001 to field 50 and its amounts to fields
                    ' 104 to 112.
                    JISYFDW(50, OUTCNT) = If(LenB(FP2001) < 10, FP2001 & New String(" "c, 10 - LenB(FP2001)), FP2001)

                    JISYFDW(104, OUTCNT) = If(CDbl(FP2011) >= 0, "0" & (Math.Abs(Decimal.Parse(FP2011))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP2011))).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(CDbl(FP2012) >= 0, "0" & (Math.Abs(Decimal.Parse(FP2012))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP2012))).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(CDbl(FP2013) >= 0, "0" & (Math.Abs(Decimal.Parse(FP2013))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP2013))).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(CDbl(FP2014) >= 0, "0" & (Math.Abs(Decimal.Parse(FP2014))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP2014))).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(CDbl(FP2015) >= 0, "0" & (Math.Abs(Decimal.Parse(FP2015))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP2015))).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(CDbl(FP2016) >= 0, "0" & (Math.Abs(Decimal.Parse(FP2016))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP2016))).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(CDbl(FP2017) >= 0, "0" & (Math.Abs(Decimal.Parse(FP2017 * 100000))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP2017 * 100000))).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(CDbl(FP2018) >= 0, "0" & (Math.Abs(Decimal.Parse(FP2018))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP2018))).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(CDbl(FP2019) >= 0, "0" & (Math.Abs(Decimal.Parse(FP2019))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP2019))).ToString("000000000000"))

                    ' The t4 block (DIV 5) writes its J0001 to field 51 and its amounts to fields
                    ' 113 to 121.
                    JISYFDW(51, OUTCNT) = If(LenB(FP3001) < 10, FP3001 & New String(" "c, 10 - LenB(FP3001)), FP3001)

                    JISYFDW(113, OUTCNT) = If(CDbl(FP3011) >= 0, "0" & (Math.Abs(Decimal.Parse(FP3011))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP3011))).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(CDbl(FP3012) >= 0, "0" & (Math.Abs(Decimal.Parse(FP3012))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP3012))).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(CDbl(FP3013) >= 0, "0" & (Math.Abs(Decimal.Parse(FP3013))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP3013))).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(CDbl(FP3014) >= 0, "0" & (Math.Abs(Decimal.Parse(FP3014))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP3014))).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(CDbl(FP3015) >= 0, "0" & (Math.Abs(Decimal.Parse(FP3015))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP3015))).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(CDbl(FP3016) >= 0, "0" & (Math.Abs(Decimal.Parse(FP3016))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP3016))).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(CDbl(FP3017) >= 0, "0" & (Math.Abs(Decimal.Parse(FP3017 * 100000))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP3017 * 100000))).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(CDbl(FP3018) >= 0, "0" & (Math.Abs(Decimal.Parse(FP3018))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP3018))).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(CDbl(FP3019) >= 0, "0" & (Math.Abs(Decimal.Parse(FP3019))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP3019))).ToString("000000000000"))

                    ' The t5 block (DIV 6) writes its J0001 to field 52 and its amounts to fields
                    ' 122 to 130.
                    JISYFDW(52, OUTCNT) = If(LenB(FP4001) < 10, FP4001 & New String(" "c, 10 - LenB(FP4001)), FP4001)

                    JISYFDW(122, OUTCNT) = If(CDbl(FP4011) >= 0, "0" & (Math.Abs(Decimal.Parse(FP4011))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP4011))).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(CDbl(FP4012) >= 0, "0" & (Math.Abs(Decimal.Parse(FP4012))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP4012))).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(CDbl(FP4013) >= 0, "0" & (Math.Abs(Decimal.Parse(FP4013))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP4013))).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(CDbl(FP4014) >= 0, "0" & (Math.Abs(Decimal.Parse(FP4014))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP4014))).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(CDbl(FP4015) >= 0, "0" & (Math.Abs(Decimal.Parse(FP4015))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP4015))).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(CDbl(FP4016) >= 0, "0" & (Math.Abs(Decimal.Parse(FP4016))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP4016))).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(CDbl(FP4017) >= 0, "0" & (Math.Abs(Decimal.Parse(FP4017 * 100000))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP4017 * 100000))).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(CDbl(FP4018) >= 0, "0" & (Math.Abs(Decimal.Parse(FP4018))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP4018))).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(CDbl(FP4019) >= 0, "0" & (Math.Abs(Decimal.Parse(FP4019))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP4019))).ToString("000000000000"))

                    ' The t6 block (DIV 7) writes its J0001 to field 53 and its amounts to fields
                    ' 131 to 139.
                    JISYFDW(53, OUTCNT) = If(LenB(FP5001) < 10, FP5001 & New String(" "c, 10 - LenB(FP5001)), FP5001)

                    JISYFDW(131, OUTCNT) = If(CDbl(FP5011) >= 0, "0" & (Math.Abs(Decimal.Parse(FP5011))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP5011))).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(CDbl(FP5012) >= 0, "0" & (Math.Abs(Decimal.Parse(FP5012))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP5012))).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(CDbl(FP5013) >= 0, "0" & (Math.Abs(Decimal.Parse(FP5013))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP5013))).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(CDbl(FP5014) >= 0, "0" & (Math.Abs(Decimal.Parse(FP5014))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP5014))).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(CDbl(FP5015) >= 0, "0" & (Math.Abs(Decimal.Parse(FP5015))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP5015))).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(CDbl(FP5016) >= 0, "0" & (Math.Abs(Decimal.Parse(FP5016))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP5016))).ToString("000000000000"))
                    JISYFDW(137, OUTCNT) = If(CDbl(FP5017) >= 0, "0" & (Math.Abs(Decimal.Parse(FP5017 * 100000))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP5017 * 100000))).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(CDbl(FP5018) >= 0, "0" & (Math.Abs(Decimal.Parse(FP5018))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP5018))).ToString("000000000000"))
                    JISYFDW(139, OUTCNT) = If(CDbl(FP5019) >= 0, "0" & (Math.Abs(Decimal.Parse(FP5019))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(FP5019))).ToString("000000000000"))

                Loop
            End If

        Catch ex As Exception
            ' The method name is added in front of the message, and the original exception is kept
            ' as the inner one. JISYFDW and OUTCNT keep whatever records were completed before the
            ' failure.
            Throw New Exception("DJOY070221F01 " & ex.Message, ex)
        Finally
            ' Both readers are disposed whether the loop finished or threw. dr1 is still Nothing
            ' when no main row was read.
            If dr1 IsNot Nothing Then dr1.Dispose()
            If Not dr Is Nothing Then
                dr.Dispose()
            End If
        End Try

        ' This line is reached only after the loop ends without an exception, so True here means
        ' every matching row became a record in JISYFDW.
        DJOY070221F01 = True

    End Function

End Class
