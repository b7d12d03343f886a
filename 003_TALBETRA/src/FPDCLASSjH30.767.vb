' Builds fixed-width output rows for one report from table JISY08F211. It selects the base rows
' (DIV 28) for a year range and a prefecture, optionally narrowed to one insurer, and for each
' base row fetches the six sibling rows with DIV 29 to 34 that share its NENDO, TCD and HCD. Each
' resulting row is appended to the class-level two-dimensional array JISYFDW, whose second index
' is advanced through the shared counter OUTCNT. Numeric values become 13-character strings: a
' sign character followed by twelve zero-padded digits. Text labels are space-padded to ten units,
' and neither OUTCNT nor JISYFDW is reset here, so successive calls keep appending.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True once every matching row has been appended, and any failure inside the Try block
    ''' surfaces as an exception, so callers see either True or an exception. The year bounds are
    ''' compared as quoted strings in SQL, while the prefecture and insurer codes go through CLng.
    ''' That conversion runs while the SQL text is built, before the Try block, so a non-numeric
    ''' code raises the plain conversion error rather than the wrapped one.
    ''' </summary>
    Public Function DJOY08032F07(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' dr walks the DIV 28 base rows and stays open for the whole loop. aa is re-created once
        ' per base row to read its six sibling rows, and both readers are released in the Finally
        ' block.
        Dim dr As OdbcDataReader = Nothing
        Dim aa As OdbcDataReader = Nothing
        Dim SqlStr As String = ""
        Dim SqlStr2 As String = ""

        ' The base query reads the label column J0001 and the numeric columns J0011 to J0015,
        ' J0017, J0018 and J0019, which feed output fields 47 and 77 to 84. The key columns are
        ' read back to build the sibling query and the record header.
        SqlStr = "Select "
        SqlStr = SqlStr & " tb1.NENDO As tb1_NENDO"
        SqlStr = SqlStr & ", tb1.TCD As tb1_TCD"
        SqlStr = SqlStr & ", tb1.HCD As tb1_HCD"
        SqlStr = SqlStr & ", tb1.J0001 As tb1_J0001"
        SqlStr = SqlStr & ", tb1.J0011 As tb1_J0011"
        SqlStr = SqlStr & ", tb1.J0012 As tb1_J0012"
        SqlStr = SqlStr & ", tb1.J0013 As tb1_J0013"
        SqlStr = SqlStr & ", tb1.J0014 As tb1_J0014"
        SqlStr = SqlStr & ", tb1.J0015 As tb1_J0015"
        SqlStr = SqlStr & ", tb1.J0017 As tb1_J0017"
        SqlStr = SqlStr & ", tb1.J0018 As tb1_J0018"
        SqlStr = SqlStr & ", tb1.J0019 As tb1_J0019"
        SqlStr = SqlStr & ", tb1.NENDO  As tb1_NENDO "
        SqlStr = SqlStr & ", tb1.TCD  As tb1_TCD "
        SqlStr = SqlStr & ", tb1.HCD  As tb1_HCD "
        SqlStr = SqlStr & " from JISY08F211 As tb1 "
        ' An empty insurer code takes every insurer of the prefecture, and a non-empty one adds a
        ' single HCD condition. Both branches keep the same other filters: NENDO between the two
        ' bounds inclusive, DIV 28, the insurer present in 保険者マスタ for the same TCD, J_FPD equal to
        ' 1 in 報告マスタ, and HCD outside 901 to 914.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Single quotes in the year bounds are doubled so they stay inside the SQL string
            ' literals. The prefecture code is written as the CLng result, so "07" appears as 7 in
            ' the SQL text.
            SqlStr = SqlStr & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and  " & " tb1.TCD=" & CLng(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " & " and  " & " tb1.DIV=28" & " and  " & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD" & " and TCD=tb1.TCD) " & " and  " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and  " & " HCD=tb1.HCD)=1" & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same conditions as the branch above plus tb1.HCD, and the insurer code also passes
            ' through CLng, so "045" is written as 45.
            SqlStr = SqlStr & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and  " & " tb1.TCD=" & CLng(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " & "  and  " & " tb1.HCD=" & CLng(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " & "  and  " & " tb1.DIV=28" & " and  " & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD" & " and TCD=tb1.TCD) " & " and  " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and  " & " HCD=tb1.HCD)=1" & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        DJOY08032F07 = False

        Try

            dr = dbj.ExecuteSql2(SqlStr)

            ' When no base row matches, nothing is appended to JISYFDW and the method still
            ' returns True.
            If dr.HasRows = True Then

                ' Read returns False after the last row, which ends the loop. Each iteration
                ' appends exactly one output row, even when the sibling query finds nothing.
                Do Until dr.Read <> True

                    ' NENDO is held as a Date so it can be written back as yyyy/MM/dd to match
                    ' t1.NENDO in the sibling query. Under Option Strict Off the conversion is
                    ' implicit and throws if the column value cannot be read as a date.
                    Dim s年度 As Date = dr("tb1_NENDO")

                    SqlStr2 = ""
                    ' Six aliases of the same table are selected, with ten columns each named by
                    ' alias prefix plus column name, so one result row carries all 60 values.
                    SqlStr2 = SqlStr2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    SqlStr2 = SqlStr2 & " FROM JISY08F211 As t1,JISY08F211 As t2,JISY08F211 As t3,JISY08F211 As t4,JISY08F211 As t5,JISY08F211 As t6"
                    ' Every alias is tied to t1 by NENDO, TCD and HCD, and t1 is pinned to the
                    ' current base row. TCD and HCD are inserted as the raw reader values without
                    ' quotes.
                    SqlStr2 = SqlStr2 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND  t1.NENDO='" & s年度.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & dr("tb1_TCD") & " AND t1.HCD=" & dr("tb1_HCD")
                    ' Each alias gets its own DIV: 01+28 evaluates to 29 for t1 and 06+28 to 34
                    ' for t6, so a DIV 28 base row is completed by the six following division
                    ' numbers. Because these are inner joins, if any one of the six is missing for
                    ' that key, no row comes back.
                    SqlStr2 = SqlStr2 & " AND t1.DIV=01+28 AND t2.DIV=02+28 AND t3.DIV=03+28 AND t4.DIV=04+28 AND t5.DIV=05+28 AND t6.DIV=06+28"

                    ' The previous iteration's inner reader is disposed before aa is reassigned,
                    ' so at most one inner reader is open at a time.
                    If aa IsNot Nothing Then aa.Dispose()
                    aa = dbj.ExecuteSql2(SqlStr2)

                    ' These locals are filled from bf column by column rather than in declaration
                    ' order. The first six take J0001 of t1 to t6 (bf 0, 10, up to 50), the next
                    ' six take J0011 of t1 to t6, and so on; which column each holds is fixed only
                    ' by that index mapping.
                    Dim 年度1 As String
                    Dim 市町村コード1 As String
                    Dim 保険者コード1 As String
                    Dim 受給者総数 As String
                    Dim 内訳受給者区分 As String
                    Dim 内訳介護度 As String
                    Dim 内訳年齢区分 As String
                    Dim 療養人員 As String
                    Dim 請求件数 As String
                    Dim 療養費 As String
                    Dim 支給額 As String
                    Dim リハビリ職員人数 As String
                    Dim 療養人員2 As String
                    Dim 請求件数2 As String
                    Dim 療養費2 As String
                    Dim 支給額2 As String
                    Dim 療養人員午前中 As String
                    Dim 請求件数午前中 As String
                    Dim 療養費午前中 As String
                    Dim 支給額午前中 As String
                    Dim 突合理由 As String
                    Dim 療養人員午後 As String
                    Dim 請求件数午後 As String
                    Dim 療養費午後 As String
                    Dim 支給額午後 As String
                    Dim 療養人員深夜 As String
                    Dim 請求件数深夜 As String
                    Dim 療養費深夜 As String
                    Dim 支給額深夜 As String
                    Dim 照合レコード件数 As String
                    Dim 照合療養人員 As String
                    Dim 照合請求件数 As String
                    Dim 照合療養費 As String
                    Dim 照合支給額 As String
                    Dim 項目45 As String
                    Dim 項目55 As String
                    Dim 療養人員3 As String
                    Dim 請求件数3 As String
                    Dim 療養費3 As String
                    Dim 支給額3 As String
                    Dim リハビリ職員人数3 As String
                    Dim 項目57 As String
                    Dim 療養人員4 As String
                    Dim 請求件数4 As String
                    Dim 療養費4 As String
                    Dim 支給額4 As String
                    Dim 療養人員午前中5 As String
                    Dim 項目58 As String
                    Dim 請求件数午前中6 As String
                    Dim 療養費午前中7 As String
                    Dim 支給額午前中8 As String
                    Dim 突合理由9 As String
                    Dim 項目49 As String
                    Dim 項目59 As String

                    ' bf has 61 slots, indexes 0 to 60. Slot 10*(a-1)+c holds column c of alias
                    ' ta, where c counts J0001, J0011 to J0019 as 0 to 9; for example t4_J0013
                    ' lands in bf(33). Slot 60 is never filled.
                    Dim bf(60) As String
                    ' The preset covers positions 1 to 5, 8 and 9 of every alias, that is J0011 to
                    ' J0015, J0018 and J0019. Positions 0, 6 and 7 (J0001, J0016, J0017) are not
                    ' preset.
                    For Each k0 As Integer In {1, 2, 3, 4, 5, 8, 9, 11, 12, 13, 14, 15, 18, 19, 21, 22, 23, 24, 25, 28, 29, 31, 32, 33, 34, 35, 38, 39, 41, 42, 43, 44, 45, 48, 49, 51, 52, 53, 54, 55, 58, 59}
                        bf(k0) = "0"
                    Next

                    ' Only the first joined row is read. If no row comes back, or a column is
                    ' DBNull, an amount slot stays "0" and the formatting below writes zero.
                    If aa.HasRows = True Then

                        ' A single Read positions the reader on the first row, which HasRows has
                        ' already confirmed exists.
                        aa.Read()

                        ' A non-null value is converted to String by the implicit assignment into
                        ' bf; a DBNull leaves whatever the preset put in the slot.
                        If Not IsDBNull(aa("t1_J0001")) Then : bf(0) = aa("t1_J0001") : End If
                        If Not IsDBNull(aa("t1_J0011")) Then : bf(1) = aa("t1_J0011") : End If
                        If Not IsDBNull(aa("t1_J0012")) Then : bf(2) = aa("t1_J0012") : End If
                        If Not IsDBNull(aa("t1_J0013")) Then : bf(3) = aa("t1_J0013") : End If
                        If Not IsDBNull(aa("t1_J0014")) Then : bf(4) = aa("t1_J0014") : End If
                        If Not IsDBNull(aa("t1_J0015")) Then : bf(5) = aa("t1_J0015") : End If
                        If Not IsDBNull(aa("t1_J0016")) Then : bf(6) = aa("t1_J0016") : End If
                        If Not IsDBNull(aa("t1_J0017")) Then : bf(7) = aa("t1_J0017") : End If
                        If Not IsDBNull(aa("t1_J0018")) Then : bf(8) = aa("t1_J0018") : End If
                        If Not IsDBNull(aa("t1_J0019")) Then : bf(9) = aa("t1_J0019") : End If

                        ' t2 (DIV 30) fills bf(10) to bf(19).
                        If Not IsDBNull(aa("t2_J0001")) Then : bf(10) = aa("t2_J0001") : End If
                        If Not IsDBNull(aa("t2_J0011")) Then : bf(11) = aa("t2_J0011") : End If
                        If Not IsDBNull(aa("t2_J0012")) Then : bf(12) = aa("t2_J0012") : End If
                        If Not IsDBNull(aa("t2_J0013")) Then : bf(13) = aa("t2_J0013") : End If
                        If Not IsDBNull(aa("t2_J0014")) Then : bf(14) = aa("t2_J0014") : End If
                        If Not IsDBNull(aa("t2_J0015")) Then : bf(15) = aa("t2_J0015") : End If
                        If Not IsDBNull(aa("t2_J0016")) Then : bf(16) = aa("t2_J0016") : End If
                        If Not IsDBNull(aa("t2_J0017")) Then : bf(17) = aa("t2_J0017") : End If
                        If Not IsDBNull(aa("t2_J0018")) Then : bf(18) = aa("t2_J0018") : End If
                        If Not IsDBNull(aa("t2_J0019")) Then : bf(19) = aa("t2_J0019") : End If


                        ' t3 (DIV 31) fills bf(20) to bf(29).
                        If Not IsDBNull(aa("t3_J0001")) Then : bf(20) = aa("t3_J0001") : End If
                        If Not IsDBNull(aa("t3_J0011")) Then : bf(21) = aa("t3_J0011") : End If
                        If Not IsDBNull(aa("t3_J0012")) Then : bf(22) = aa("t3_J0012") : End If
                        If Not IsDBNull(aa("t3_J0013")) Then : bf(23) = aa("t3_J0013") : End If
                        If Not IsDBNull(aa("t3_J0014")) Then : bf(24) = aa("t3_J0014") : End If
                        If Not IsDBNull(aa("t3_J0015")) Then : bf(25) = aa("t3_J0015") : End If
                        If Not IsDBNull(aa("t3_J0016")) Then : bf(26) = aa("t3_J0016") : End If
                        If Not IsDBNull(aa("t3_J0017")) Then : bf(27) = aa("t3_J0017") : End If
                        If Not IsDBNull(aa("t3_J0018")) Then : bf(28) = aa("t3_J0018") : End If
                        If Not IsDBNull(aa("t3_J0019")) Then : bf(29) = aa("t3_J0019") : End If

                        ' t4 (DIV 32) fills bf(30) to bf(39).
                        If Not IsDBNull(aa("t4_J0001")) Then : bf(30) = aa("t4_J0001") : End If
                        If Not IsDBNull(aa("t4_J0011")) Then : bf(31) = aa("t4_J0011") : End If
                        If Not IsDBNull(aa("t4_J0012")) Then : bf(32) = aa("t4_J0012") : End If
                        If Not IsDBNull(aa("t4_J0013")) Then : bf(33) = aa("t4_J0013") : End If
                        If Not IsDBNull(aa("t4_J0014")) Then : bf(34) = aa("t4_J0014") : End If
                        If Not IsDBNull(aa("t4_J0015")) Then : bf(35) = aa("t4_J0015") : End If
                        If Not IsDBNull(aa("t4_J0016")) Then : bf(36) = aa("t4_J0016") : End If
                        If Not IsDBNull(aa("t4_J0017")) Then : bf(37) = aa("t4_J0017") : End If
                        If Not IsDBNull(aa("t4_J0018")) Then : bf(38) = aa("t4_J0018") : End If
                        If Not IsDBNull(aa("t4_J0019")) Then : bf(39) = aa("t4_J0019") : End If


                        ' t5 (DIV 33) fills bf(40) to bf(49).
                        If Not IsDBNull(aa("t5_J0001")) Then : bf(40) = aa("t5_J0001") : End If
                        If Not IsDBNull(aa("t5_J0011")) Then : bf(41) = aa("t5_J0011") : End If
                        If Not IsDBNull(aa("t5_J0012")) Then : bf(42) = aa("t5_J0012") : End If
                        If Not IsDBNull(aa("t5_J0013")) Then : bf(43) = aa("t5_J0013") : End If
                        If Not IsDBNull(aa("t5_J0014")) Then : bf(44) = aa("t5_J0014") : End If
                        If Not IsDBNull(aa("t5_J0015")) Then : bf(45) = aa("t5_J0015") : End If
                        If Not IsDBNull(aa("t5_J0016")) Then : bf(46) = aa("t5_J0016") : End If
                        If Not IsDBNull(aa("t5_J0017")) Then : bf(47) = aa("t5_J0017") : End If
                        If Not IsDBNull(aa("t5_J0018")) Then : bf(48) = aa("t5_J0018") : End If
                        If Not IsDBNull(aa("t5_J0019")) Then : bf(49) = aa("t5_J0019") : End If


                        ' t6 (DIV 34) fills bf(50) to bf(59).
                        If Not IsDBNull(aa("t6_J0001")) Then : bf(50) = aa("t6_J0001") : End If
                        If Not IsDBNull(aa("t6_J0011")) Then : bf(51) = aa("t6_J0011") : End If
                        If Not IsDBNull(aa("t6_J0012")) Then : bf(52) = aa("t6_J0012") : End If
                        If Not IsDBNull(aa("t6_J0013")) Then : bf(53) = aa("t6_J0013") : End If
                        If Not IsDBNull(aa("t6_J0014")) Then : bf(54) = aa("t6_J0014") : End If
                        If Not IsDBNull(aa("t6_J0015")) Then : bf(55) = aa("t6_J0015") : End If
                        If Not IsDBNull(aa("t6_J0016")) Then : bf(56) = aa("t6_J0016") : End If
                        If Not IsDBNull(aa("t6_J0017")) Then : bf(57) = aa("t6_J0017") : End If
                        If Not IsDBNull(aa("t6_J0018")) Then : bf(58) = aa("t6_J0018") : End If
                        If Not IsDBNull(aa("t6_J0019")) Then : bf(59) = aa("t6_J0019") : End If

                    End If

                    受給者総数 = bf(0)
                    内訳受給者区分 = bf(10)
                    内訳介護度 = bf(20)
                    内訳年齢区分 = bf(30)
                    療養人員 = bf(40)
                    請求件数 = bf(50)
                    療養費 = bf(1)
                    支給額 = bf(11)
                    リハビリ職員人数 = bf(21)
                    療養人員2 = bf(31)
                    請求件数2 = bf(41)
                    療養費2 = bf(51)
                    支給額2 = bf(2)
                    療養人員午前中 = bf(12)
                    請求件数午前中 = bf(22)
                    療養費午前中 = bf(32)
                    支給額午前中 = bf(42)
                    突合理由 = bf(52)
                    療養人員午後 = bf(3)
                    請求件数午後 = bf(13)
                    療養費午後 = bf(23)
                    支給額午後 = bf(33)
                    療養人員深夜 = bf(43)
                    請求件数深夜 = bf(53)
                    療養費深夜 = bf(4)
                    支給額深夜 = bf(14)
                    照合レコード件数 = bf(24)
                    照合療養人員 = bf(34)
                    照合請求件数 = bf(44)
                    照合療養費 = bf(54)
                    照合支給額 = bf(5)
                    年度1 = bf(15)
                    市町村コード1 = bf(25)
                    保険者コード1 = bf(35)
                    項目45 = bf(45)
                    項目55 = bf(55)
                    療養人員3 = bf(7)
                    請求件数3 = bf(17)
                    療養費3 = bf(27)
                    支給額3 = bf(37)
                    リハビリ職員人数3 = bf(47)
                    項目57 = bf(57)
                    療養人員4 = bf(8)
                    請求件数4 = bf(18)
                    療養費4 = bf(28)
                    支給額4 = bf(38)
                    療養人員午前中5 = bf(48)
                    項目58 = bf(58)
                    請求件数午前中6 = bf(9)
                    療養費午前中7 = bf(19)
                    支給額午前中8 = bf(29)
                    突合理由9 = bf(39)
                    項目49 = bf(49)
                    項目59 = bf(59)

                    ' OUTCNT is raised before the array grows, so the new row is written at the
                    ' new count. The counter is class-level and carries over from earlier calls.
                    OUTCNT = OUTCNT + 1

                    ' ReDim Preserve can only resize the last dimension, which is why the field
                    ' index (0 to 200) comes first and the row index second. Each base row causes
                    ' one resize of the whole array.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Fields 0 to 6 form the record header. The year field keeps only the last two
                    ' digits of the year in NENDO.
                    JISYFDW(0, OUTCNT) = Date.Parse(dr("tb1_NENDO")).ToString("yy") 'レコード識別情報 00:年度
                    ' Val turns the code into a Double and the format pads it: TCD 3 becomes "03",
                    ' and HCD 45 becomes "045" in the next field. Wider values are written in
                    ' full, not cut.
                    JISYFDW(1, OUTCNT) = Val(dr("tb1_TCD")).ToString("00")  'レコード識別情報 01:都道府県コード
                    JISYFDW(2, OUTCNT) = Val(dr("tb1_HCD")).ToString("000")  'レコード識別情報 02:市町村コード

                    ' Field 3 is the constant "07" for every row built here.
                    JISYFDW(3, OUTCNT) = "07"
                    ' The processing date is the local date at the moment the row is built,
                    ' written as yyMMdd.
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd") 'レコード識別情報 06:処理年月日

                    ' Refer2 receives the table, the column and a condition built from the row's
                    ' HCD and TCD. Its result passes through Val, so a non-numeric answer is
                    ' written as "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr("tb1_HCD") & " and TCD=" & dr("tb1_TCD"))).ToString("0") 'レコード識別情報 07:データ区分

                    ' Field 6 is a filler of 84 spaces.
                    JISYFDW(6, OUTCNT) = StrDup(84, " ") 'レコード識別情報 08:バッファー

                    ' Field 47 is the base row's J0001 padded with spaces until LenB reaches 10. A
                    ' value whose LenB is already 10 or more is kept whole.
                    JISYFDW(47, OUTCNT) = If(LenB(dr("tb1_J0001")) < 10, dr("tb1_J0001") & StrDup(10 - LenB(dr("tb1_J0001")), " "), dr("tb1_J0001"))
                    ' Fields 77 to 84 hold the base row's eight numeric columns. The first
                    ' character is "0" for zero or positive and "-" for negative, followed by the
                    ' absolute value as twelve digits: 1234 gives "0000000001234" and -1234 gives
                    ' "-000000001234". A fractional part is rounded to a whole number by the
                    ' format.
                    JISYFDW(77, OUTCNT) = If(dr("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(dr("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(dr("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(dr("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(dr("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, so five decimal places
                    ' survive as digits: 0.12345 becomes 12345, written as "0000000012345".
                    JISYFDW(82, OUTCNT) = If(dr("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0017") * 100000)).ToString("000000000000"))


                    ' Fields 83 and 84 take J0018 and J0019, so the base block keeps source column
                    ' order.
                    JISYFDW(83, OUTCNT) = If(dr("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(dr("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0019"))).ToString("000000000000"))

                    ' From here each sibling alias fills one label field and eight numeric fields.
                    ' Alias tk takes label field 47+k and numeric fields 77+8k to 84+8k, so t1
                    ' uses 48 and 85 to 92, and t6 uses 53 and 125 to 132.
                    JISYFDW(48, OUTCNT) = If(LenB(受給者総数) < 10, 受給者総数 & StrDup(10 - LenB(受給者総数), " "), 受給者総数)
                    ' For sibling values CDbl decides the sign while Decimal.Parse produces the
                    ' digits, so each value must convert both ways. A preset "0" gives
                    ' "0000000000000".
                    JISYFDW(85, OUTCNT) = If(CDbl(療養費) >= 0, "0" & Math.Abs(Decimal.Parse(療養費)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(療養費)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(CDbl(支給額2) >= 0, "0" & Math.Abs(Decimal.Parse(支給額2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(支給額2)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(CDbl(療養人員午後) >= 0, "0" & Math.Abs(Decimal.Parse(療養人員午後)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(療養人員午後)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(CDbl(療養費深夜) >= 0, "0" & Math.Abs(Decimal.Parse(療養費深夜)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(療養費深夜)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(CDbl(照合支給額) >= 0, "0" & Math.Abs(Decimal.Parse(照合支給額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(照合支給額)).ToString("000000000000"))
                    ' This is the same ×100000 scaling. The product is a Double that becomes a
                    ' string again before Decimal.Parse, so 1.5 turns into 150000 and is written
                    ' as "0000000150000".
                    JISYFDW(90, OUTCNT) = If(CDbl(療養人員3) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(療養人員3) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(療養人員3) * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(CDbl(療養人員4) >= 0, "0" & Math.Abs(Decimal.Parse(療養人員4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(療養人員4)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(CDbl(請求件数午前中6) >= 0, "0" & Math.Abs(Decimal.Parse(請求件数午前中6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(請求件数午前中6)).ToString("000000000000"))

                    ' t2 (DIV 30) fills label field 49 and numeric fields 93 to 100, taken from
                    ' bf(11) to bf(19) without bf(16).
                    JISYFDW(49, OUTCNT) = If(LenB(内訳受給者区分) < 10, 内訳受給者区分 & StrDup(10 - LenB(内訳受給者区分), " "), 内訳受給者区分)
                    JISYFDW(93, OUTCNT) = If(CDbl(支給額) >= 0, "0" & Math.Abs(Decimal.Parse(支給額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(支給額)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(CDbl(療養人員午前中) >= 0, "0" & Math.Abs(Decimal.Parse(療養人員午前中)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(療養人員午前中)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(CDbl(請求件数午後) >= 0, "0" & Math.Abs(Decimal.Parse(請求件数午後)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(請求件数午後)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(CDbl(支給額深夜) >= 0, "0" & Math.Abs(Decimal.Parse(支給額深夜)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(支給額深夜)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(CDbl(年度1) >= 0, "0" & Math.Abs(Decimal.Parse(年度1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(年度1)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(CDbl(請求件数3) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(請求件数3) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(請求件数3) * 100000)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(CDbl(請求件数4) >= 0, "0" & Math.Abs(Decimal.Parse(請求件数4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(請求件数4)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(CDbl(療養費午前中7) >= 0, "0" & Math.Abs(Decimal.Parse(療養費午前中7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(療養費午前中7)).ToString("000000000000"))


                    ' t3 (DIV 31) fills label field 50 and numeric fields 101 to 108, from bf(21)
                    ' to bf(29) without bf(26).
                    JISYFDW(50, OUTCNT) = If(LenB(内訳介護度) < 10, 内訳介護度 & StrDup(10 - LenB(内訳介護度), " "), 内訳介護度)
                    JISYFDW(101, OUTCNT) = If(CDbl(リハビリ職員人数) >= 0, "0" & Math.Abs(Decimal.Parse(リハビリ職員人数)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(リハビリ職員人数)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(CDbl(請求件数午前中) >= 0, "0" & Math.Abs(Decimal.Parse(請求件数午前中)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(請求件数午前中)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(CDbl(療養費午後) >= 0, "0" & Math.Abs(Decimal.Parse(療養費午後)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(療養費午後)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(CDbl(照合レコード件数) >= 0, "0" & Math.Abs(Decimal.Parse(照合レコード件数)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(照合レコード件数)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(CDbl(市町村コード1) >= 0, "0" & Math.Abs(Decimal.Parse(市町村コード1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(市町村コード1)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(CDbl(療養費3) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(療養費3) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(療養費3) * 100000)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(CDbl(療養費4) >= 0, "0" & Math.Abs(Decimal.Parse(療養費4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(療養費4)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(CDbl(支給額午前中8) >= 0, "0" & Math.Abs(Decimal.Parse(支給額午前中8)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(支給額午前中8)).ToString("000000000000"))

                    ' t4 (DIV 32) fills label field 51 and numeric fields 109 to 116, from bf(31)
                    ' to bf(39) without bf(36).
                    JISYFDW(51, OUTCNT) = If(LenB(内訳年齢区分) < 10, 内訳年齢区分 & StrDup(10 - LenB(内訳年齢区分), " "), 内訳年齢区分)
                    JISYFDW(109, OUTCNT) = If(CDbl(療養人員2) >= 0, "0" & Math.Abs(Decimal.Parse(療養人員2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(療養人員2)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(CDbl(療養費午前中) >= 0, "0" & Math.Abs(Decimal.Parse(療養費午前中)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(療養費午前中)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(CDbl(支給額午後) >= 0, "0" & Math.Abs(Decimal.Parse(支給額午後)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(支給額午後)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(CDbl(照合療養人員) >= 0, "0" & Math.Abs(Decimal.Parse(照合療養人員)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(照合療養人員)).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(CDbl(保険者コード1) >= 0, "0" & Math.Abs(Decimal.Parse(保険者コード1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(保険者コード1)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(CDbl(支給額3) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(支給額3) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(支給額3) * 100000)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(CDbl(支給額4) >= 0, "0" & Math.Abs(Decimal.Parse(支給額4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(支給額4)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(CDbl(突合理由9) >= 0, "0" & Math.Abs(Decimal.Parse(突合理由9)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(突合理由9)).ToString("000000000000"))

                    ' t5 (DIV 33) fills label field 52 and numeric fields 117 to 124, from bf(41)
                    ' to bf(49) without bf(46).
                    JISYFDW(52, OUTCNT) = If(LenB(療養人員) < 10, 療養人員 & StrDup(10 - LenB(療養人員), " "), 療養人員)
                    JISYFDW(117, OUTCNT) = If(CDbl(請求件数2) >= 0, "0" & Math.Abs(Decimal.Parse(請求件数2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(請求件数2)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(CDbl(支給額午前中) >= 0, "0" & Math.Abs(Decimal.Parse(支給額午前中)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(支給額午前中)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(CDbl(療養人員深夜) >= 0, "0" & Math.Abs(Decimal.Parse(療養人員深夜)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(療養人員深夜)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(CDbl(照合請求件数) >= 0, "0" & Math.Abs(Decimal.Parse(照合請求件数)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(照合請求件数)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(CDbl(項目45) >= 0, "0" & Math.Abs(Decimal.Parse(項目45)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(項目45)).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(CDbl(リハビリ職員人数3) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(リハビリ職員人数3) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(リハビリ職員人数3) * 100000)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(CDbl(療養人員午前中5) >= 0, "0" & Math.Abs(Decimal.Parse(療養人員午前中5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(療養人員午前中5)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(CDbl(項目49) >= 0, "0" & Math.Abs(Decimal.Parse(項目49)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(項目49)).ToString("000000000000"))

                    ' t6 (DIV 34) fills label field 53 and numeric fields 125 to 132, from bf(51)
                    ' to bf(59) without bf(56).
                    JISYFDW(53, OUTCNT) = If(LenB(請求件数) < 10, 請求件数 & StrDup(10 - LenB(請求件数), " "), 請求件数)
                    JISYFDW(125, OUTCNT) = If(CDbl(療養費2) >= 0, "0" & Math.Abs(Decimal.Parse(療養費2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(療養費2)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(CDbl(突合理由) >= 0, "0" & Math.Abs(Decimal.Parse(突合理由)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(突合理由)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(CDbl(請求件数深夜) >= 0, "0" & Math.Abs(Decimal.Parse(請求件数深夜)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(請求件数深夜)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(CDbl(照合療養費) >= 0, "0" & Math.Abs(Decimal.Parse(照合療養費)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(照合療養費)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(CDbl(項目55) >= 0, "0" & Math.Abs(Decimal.Parse(項目55)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(項目55)).ToString("000000000000"))
                    ' The sixth numeric field of every block (82, 90, 98, 106, 114, 122, 130)
                    ' holds the scaled J0017 of its alias.
                    JISYFDW(130, OUTCNT) = If(CDbl(項目57) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(項目57) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(項目57) * 100000)).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(CDbl(項目58) >= 0, "0" & Math.Abs(Decimal.Parse(項目58)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(項目58)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(CDbl(項目59) >= 0, "0" & Math.Abs(Decimal.Parse(項目59)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(項目59)).ToString("000000000000"))

                Loop

            End If
        Catch ex As Exception
            ' Any failure in the queries, conversions or Decimal.Parse is rethrown with the method
            ' name prepended and the original kept as the inner exception. Rows appended before
            ' the failure stay in JISYFDW, as does the partly filled current row, since OUTCNT was
            ' already advanced.
            Throw New Exception("DJOY08032F07 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure, releasing the last inner reader first and then the
            ' outer one.
            If aa IsNot Nothing Then aa.Dispose()
            If Not dr Is Nothing Then
                dr.Dispose()
            End If
        End Try

        ' Reached only when the loop finishes without an exception.
        DJOY08032F07 = True

    End Function

End Class
