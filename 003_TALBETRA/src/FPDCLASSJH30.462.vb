' Turns insurer records of table JISY08F11C into fixed-width export rows for one report form. An
' outer query selects the base records with DIV 46 in a year range for one prefecture, optionally
' narrowed to one insurer. For each base record, a second query fetches the six records with DIV
' 47 to 52 that share its year, prefecture and insurer. Their values pass through the stVal buffer
' and the J00–J53 variables into text fields of the class-level array JISYFDW, one row per base
' record. Each row goes at the index given by the incremented OUTCNT, so repeated calls append
' after rows already there.
Imports System.Data.Odbc
Partial Public Class FPDCLASSjH30
    '老人保健第１３表の１（２）のコード表

    Public Function DJOY07013F10(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Jr_1 stays open for the whole outer loop while Jr_2 is replaced on each pass; both start
        ' as Nothing so the Finally block can tell which ones were opened.
        Dim Jr_1 As OdbcDataReader = Nothing
        Dim Jr_2 As OdbcDataReader = Nothing

        ' strKensaku holds the single outer query; strKensaku2 is rebuilt for each outer row
        ' because it embeds that row's year, prefecture and insurer.
        Dim strKensaku As String = ""
        Dim strKensaku2 As String = ""

        ' The outer column list reads the same nine J columns, in the same order, that the inner
        ' query reads for each of its six aliases, and the base-row fields below read them by
        ' their tb1_ aliases.
        strKensaku = "Select "
        strKensaku = strKensaku & " tb1.NENDO As tb1_NENDO"
        strKensaku = strKensaku & ", tb1.TCD As tb1_TCD"
        strKensaku = strKensaku & ", tb1.HCD As tb1_HCD"
        strKensaku = strKensaku & ", tb1.J0001 As tb1_J0001"
        strKensaku = strKensaku & ", tb1.J0011 As tb1_J0011"
        strKensaku = strKensaku & ", tb1.J0012 As tb1_J0012"
        strKensaku = strKensaku & ", tb1.J0013 As tb1_J0013"
        strKensaku = strKensaku & ", tb1.J0014 As tb1_J0014"
        strKensaku = strKensaku & ", tb1.J0015 As tb1_J0015"
        strKensaku = strKensaku & ", tb1.J0017 As tb1_J0017"
        strKensaku = strKensaku & ", tb1.J0018 As tb1_J0018"
        strKensaku = strKensaku & ", tb1.J0019 As tb1_J0019"
        strKensaku = strKensaku & ", tb1.NENDO  As tb1_NENDO "
        strKensaku = strKensaku & ", tb1.TCD  As tb1_TCD "
        strKensaku = strKensaku & ", tb1.HCD  As tb1_HCD "
        strKensaku = strKensaku & " from JISY08F11C As tb1 "

        ' An empty insurer number widens the selection to every insurer in the prefecture; apart
        ' from the extra HCD condition, the two branches build the same WHERE clause.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            '保険者番号"が空白の場合（都道府県）
            strKensaku = strKensaku & " where "
            ' Each single quote in the year bounds is doubled so the value stays inside its SQL
            ' literal, e.g. a'b becomes 'a''b'; the between range includes both bounds.
            strKensaku = strKensaku & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  "
            strKensaku = strKensaku & " and  "
            ' Long.Parse runs before the Try, so a non-numeric prefecture number throws here
            ' without the function-name prefix added by the Catch; leading zeros are dropped, so
            ' "07" becomes TCD=7.
            strKensaku = strKensaku & " tb1.TCD=" & Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & " "
            strKensaku = strKensaku & " and  "
            ' DIV 46 marks the base record; the inner query fetches the companion records DIV 47
            ' to 52 for the same key.
            strKensaku = strKensaku & " tb1.DIV=46" & " and  "
            ' Keeps only rows whose insurer and prefecture pair is present in 保険者マスタ.
            strKensaku = strKensaku & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD" & " and TCD=tb1.TCD) "
            strKensaku = strKensaku & " and  "
            '※報告マスタのＪ＿ＦＰＤ＝１（地方自治体）のデータのみ
            strKensaku = strKensaku & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and  " & " HCD=tb1.HCD)=1" & " and "
            ' Insurer codes 901 through 914 are left out, compared as text against HCD.
            strKensaku = strKensaku & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            '保険者番号が入力されている場合の抽出条件（市町村）
            strKensaku = strKensaku & " where "
            strKensaku = strKensaku & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  "
            strKensaku = strKensaku & " and  "
            strKensaku = strKensaku & " tb1.TCD=" & Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & "  "
            strKensaku = strKensaku & " and  "
            ' Parsed like the prefecture number, so an insurer number "012" is compared as HCD=12,
            ' and a non-numeric value throws before the Try.
            strKensaku = strKensaku & " tb1.HCD=" & Long.Parse(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() & "  "
            strKensaku = strKensaku & " and  "
            strKensaku = strKensaku & " tb1.DIV=46" & " and  "
            strKensaku = strKensaku & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD" & " and TCD=tb1.TCD) "
            strKensaku = strKensaku & " and  "
            '※報告マスタのＪ＿ＦＰＤ＝１（地方自治体）のデータのみ
            strKensaku = strKensaku & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and  " & " HCD=tb1.HCD)=1" & " and "
            strKensaku = strKensaku & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' The function either ends at the final True or throws, because the Catch rethrows; this
        ' False is never what a caller receives.
        DJOY07013F10 = False


        Try

            '帳票データ取得
            Jr_1 = dbj.ExecuteSql2(strKensaku)
            ' With no matching base rows, nothing is appended to JISYFDW and the function still
            ' returns True.
            If Jr_1.HasRows Then
                ' J00–J53 hold the six records' values grouped by column rather than by record:
                ' J(6*c+t) comes from stVal(9*t+c), where t is the record (0 to 5) and c is the
                ' column position (0 to 8).
                Dim J00 As String
                Dim J01 As String
                Dim J02 As String
                Dim J03 As String
                Dim J04 As String
                Dim J05 As String
                Dim J06 As String
                Dim J07 As String
                Dim J08 As String
                Dim J09 As String
                Dim J10 As String
                Dim J11 As String
                Dim J12 As String
                Dim J13 As String
                Dim J14 As String
                Dim J15 As String
                Dim J16 As String
                Dim J17 As String
                Dim J18 As String
                Dim J19 As String
                Dim J20 As String
                Dim J21 As String
                Dim J22 As String
                Dim J23 As String
                Dim J24 As String
                Dim J25 As String
                Dim J26 As String
                Dim J27 As String
                Dim J28 As String
                Dim J29 As String
                Dim J30 As String
                Dim J31 As String
                Dim J32 As String
                Dim J33 As String
                Dim J34 As String
                Dim J35 As String
                Dim J36 As String
                Dim J37 As String
                Dim J38 As String
                Dim J39 As String
                Dim J40 As String
                Dim J41 As String
                Dim J42 As String
                Dim J43 As String
                Dim J44 As String
                Dim J45 As String
                Dim J46 As String
                Dim J47 As String
                Dim J48 As String
                Dim J49 As String
                Dim J50 As String
                Dim J51 As String
                Dim J52 As String
                Dim J53 As String

                ' Each base row appends exactly one output row, even when the inner query finds no
                ' companion records.
                While Jr_1.Read

                    ' The year value is converted to Date so it can be rewritten in one fixed text
                    ' form for the inner query's equality test.
                    Dim gNendo As Date = Jr_1("tb1_NENDO")
                    strKensaku2 = ""

                    ' Each alias t1–t6 contributes the same nine columns in the same order; the
                    ' t?_J???? names here must match the reads that fill stVal.
                    strKensaku2 = strKensaku2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    strKensaku2 = strKensaku2 & " FROM JISY08F11C As t1,JISY08F11C As t2,JISY08F11C As t3,JISY08F11C As t4,JISY08F11C As t5,JISY08F11C As t6"

                    ' All six aliases are joined to t1 on year, prefecture and insurer, and t1 is
                    ' pinned to the current base row. In a .NET custom format '/' is the current
                    ' culture's date separator, so this literal's separator follows the running
                    ' culture.
                    strKensaku2 = strKensaku2 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND " & " t1.NENDO='" & gNendo.ToString("yyyy/MM/dd") & "'" & " AND t1.TCD=" & Jr_1("tb1_TCD") & " AND t1.HCD=" & Jr_1("tb1_HCD")
                    ' The sums give t1.DIV=47 up to t6.DIV=52, so a row comes back only when all
                    ' six companion records exist for the key.
                    strKensaku2 = strKensaku2 & " AND t1.DIV=01+46 AND t2.DIV=02+46 AND t3.DIV=03+46 AND t4.DIV=04+46 AND t5.DIV=05+46 AND t6.DIV=06+46"

                    '帳票データ取得
                    If Jr_2 IsNot Nothing Then Jr_2.Dispose()
                    ' The previous pass's reader is disposed before its variable is overwritten,
                    ' so only one inner reader is open at a time.
                    Jr_2 = dbj.ExecuteSql2(strKensaku2)

                    ' The 55 slots have indexes 0 to 54; 54 of them are filled, nine per record.
                    ' Record t1 uses 0–8, t2 uses 9–17, and so on to t6 at 45–53. Slot 54 is never
                    ' used.
                    Dim stVal(54) As String
                    For k As Integer = 0 To 53
                        ' Slots 0, 9, 18, 27, 36 and 45 hold each record's J0001 and are not
                        ' preset; every other slot starts as "0".
                        If k Mod 9 <> 0 Then stVal(k) = "0"
                    Next
                    ' If the join returns no row, or a column is NULL, an amount slot keeps "0"
                    ' and is written as zero. A row-number slot stays Nothing.
                    If Jr_2.Read Then

                        ' Only the first joined row is read. Slot index is 9*(alias
                        ' number-1)+column position, e.g. t3_J0014 goes to 9*2+4=22.
                        If Not IsDBNull(Jr_2("t1_J0001")) Then stVal(0) = Jr_2("t1_J0001")
                        If Not IsDBNull(Jr_2("t1_J0011")) Then stVal(1) = Jr_2("t1_J0011")
                        If Not IsDBNull(Jr_2("t1_J0012")) Then stVal(2) = Jr_2("t1_J0012")
                        If Not IsDBNull(Jr_2("t1_J0013")) Then stVal(3) = Jr_2("t1_J0013")
                        If Not IsDBNull(Jr_2("t1_J0014")) Then stVal(4) = Jr_2("t1_J0014")
                        If Not IsDBNull(Jr_2("t1_J0015")) Then stVal(5) = Jr_2("t1_J0015")
                        If Not IsDBNull(Jr_2("t1_J0017")) Then stVal(6) = Jr_2("t1_J0017")
                        If Not IsDBNull(Jr_2("t1_J0018")) Then stVal(7) = Jr_2("t1_J0018")
                        If Not IsDBNull(Jr_2("t1_J0019")) Then stVal(8) = Jr_2("t1_J0019")
                        If Not IsDBNull(Jr_2("t2_J0001")) Then stVal(9) = Jr_2("t2_J0001")
                        If Not IsDBNull(Jr_2("t2_J0011")) Then stVal(10) = Jr_2("t2_J0011")
                        If Not IsDBNull(Jr_2("t2_J0012")) Then stVal(11) = Jr_2("t2_J0012")
                        If Not IsDBNull(Jr_2("t2_J0013")) Then stVal(12) = Jr_2("t2_J0013")
                        If Not IsDBNull(Jr_2("t2_J0014")) Then stVal(13) = Jr_2("t2_J0014")
                        If Not IsDBNull(Jr_2("t2_J0015")) Then stVal(14) = Jr_2("t2_J0015")
                        If Not IsDBNull(Jr_2("t2_J0017")) Then stVal(15) = Jr_2("t2_J0017")
                        If Not IsDBNull(Jr_2("t2_J0018")) Then stVal(16) = Jr_2("t2_J0018")
                        If Not IsDBNull(Jr_2("t2_J0019")) Then stVal(17) = Jr_2("t2_J0019")
                        If Not IsDBNull(Jr_2("t3_J0001")) Then stVal(18) = Jr_2("t3_J0001")
                        If Not IsDBNull(Jr_2("t3_J0011")) Then stVal(19) = Jr_2("t3_J0011")
                        If Not IsDBNull(Jr_2("t3_J0012")) Then stVal(20) = Jr_2("t3_J0012")
                        If Not IsDBNull(Jr_2("t3_J0013")) Then stVal(21) = Jr_2("t3_J0013")
                        If Not IsDBNull(Jr_2("t3_J0014")) Then stVal(22) = Jr_2("t3_J0014")
                        If Not IsDBNull(Jr_2("t3_J0015")) Then stVal(23) = Jr_2("t3_J0015")
                        If Not IsDBNull(Jr_2("t3_J0017")) Then stVal(24) = Jr_2("t3_J0017")
                        If Not IsDBNull(Jr_2("t3_J0018")) Then stVal(25) = Jr_2("t3_J0018")
                        If Not IsDBNull(Jr_2("t3_J0019")) Then stVal(26) = Jr_2("t3_J0019")
                        If Not IsDBNull(Jr_2("t4_J0001")) Then stVal(27) = Jr_2("t4_J0001")
                        If Not IsDBNull(Jr_2("t4_J0011")) Then stVal(28) = Jr_2("t4_J0011")
                        If Not IsDBNull(Jr_2("t4_J0012")) Then stVal(29) = Jr_2("t4_J0012")
                        If Not IsDBNull(Jr_2("t4_J0013")) Then stVal(30) = Jr_2("t4_J0013")
                        If Not IsDBNull(Jr_2("t4_J0014")) Then stVal(31) = Jr_2("t4_J0014")
                        If Not IsDBNull(Jr_2("t4_J0015")) Then stVal(32) = Jr_2("t4_J0015")
                        If Not IsDBNull(Jr_2("t4_J0017")) Then stVal(33) = Jr_2("t4_J0017")
                        If Not IsDBNull(Jr_2("t4_J0018")) Then stVal(34) = Jr_2("t4_J0018")
                        If Not IsDBNull(Jr_2("t4_J0019")) Then stVal(35) = Jr_2("t4_J0019")
                        If Not IsDBNull(Jr_2("t5_J0001")) Then stVal(36) = Jr_2("t5_J0001")
                        If Not IsDBNull(Jr_2("t5_J0011")) Then stVal(37) = Jr_2("t5_J0011")
                        If Not IsDBNull(Jr_2("t5_J0012")) Then stVal(38) = Jr_2("t5_J0012")
                        If Not IsDBNull(Jr_2("t5_J0013")) Then stVal(39) = Jr_2("t5_J0013")
                        If Not IsDBNull(Jr_2("t5_J0014")) Then stVal(40) = Jr_2("t5_J0014")
                        If Not IsDBNull(Jr_2("t5_J0015")) Then stVal(41) = Jr_2("t5_J0015")
                        If Not IsDBNull(Jr_2("t5_J0017")) Then stVal(42) = Jr_2("t5_J0017")
                        If Not IsDBNull(Jr_2("t5_J0018")) Then stVal(43) = Jr_2("t5_J0018")
                        If Not IsDBNull(Jr_2("t5_J0019")) Then stVal(44) = Jr_2("t5_J0019")
                        If Not IsDBNull(Jr_2("t6_J0001")) Then stVal(45) = Jr_2("t6_J0001")
                        If Not IsDBNull(Jr_2("t6_J0011")) Then stVal(46) = Jr_2("t6_J0011")
                        If Not IsDBNull(Jr_2("t6_J0012")) Then stVal(47) = Jr_2("t6_J0012")
                        If Not IsDBNull(Jr_2("t6_J0013")) Then stVal(48) = Jr_2("t6_J0013")
                        If Not IsDBNull(Jr_2("t6_J0014")) Then stVal(49) = Jr_2("t6_J0014")
                        If Not IsDBNull(Jr_2("t6_J0015")) Then stVal(50) = Jr_2("t6_J0015")
                        If Not IsDBNull(Jr_2("t6_J0017")) Then stVal(51) = Jr_2("t6_J0017")
                        If Not IsDBNull(Jr_2("t6_J0018")) Then stVal(52) = Jr_2("t6_J0018")
                        If Not IsDBNull(Jr_2("t6_J0019")) Then stVal(53) = Jr_2("t6_J0019")
                    End If

                    ' J00–J05 take the six records' J0001 values, which are written out below as
                    ' row-number fields.
                    J00 = stVal(0)
                    J01 = stVal(9)
                    J02 = stVal(18)
                    J03 = stVal(27)
                    J04 = stVal(36)
                    J05 = stVal(45)

                    ' J06–J11 take J0011 from t1–t6. Each following group of six takes the next
                    ' column (J0012, J0013, J0014, J0015, J0017, J0018, J0019) in the same record
                    ' order.
                    J06 = stVal(1)
                    J07 = stVal(10)
                    J08 = stVal(19)
                    J09 = stVal(28)
                    J10 = stVal(37)
                    J11 = stVal(46)

                    J12 = stVal(2)
                    J13 = stVal(11)
                    J14 = stVal(20)
                    J15 = stVal(29)
                    J16 = stVal(38)
                    J17 = stVal(47)

                    J18 = stVal(3)
                    J19 = stVal(12)
                    J20 = stVal(21)
                    J21 = stVal(30)
                    J22 = stVal(39)
                    J23 = stVal(48)

                    J24 = stVal(4)
                    J25 = stVal(13)
                    J26 = stVal(22)
                    J27 = stVal(31)
                    J28 = stVal(40)
                    J29 = stVal(49)

                    J30 = stVal(5)
                    J31 = stVal(14)
                    J32 = stVal(23)
                    J33 = stVal(32)
                    J34 = stVal(41)
                    J35 = stVal(50)

                    J36 = stVal(6)
                    J37 = stVal(15)
                    J38 = stVal(24)
                    J39 = stVal(33)
                    J40 = stVal(42)
                    J41 = stVal(51)

                    J42 = stVal(7)
                    J43 = stVal(16)
                    J44 = stVal(25)
                    J45 = stVal(34)
                    J46 = stVal(43)
                    J47 = stVal(52)

                    J48 = stVal(8)
                    J49 = stVal(17)
                    J50 = stVal(26)
                    J51 = stVal(35)
                    J52 = stVal(44)
                    J53 = stVal(53)

                    '# ＣＳＶ出力 #
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve may grow only the last dimension, so rows are indexed by the
                    ' second subscript; each row has slots 0 to 200, and the new row is written at
                    ' the incremented OUTCNT.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    'データ部
                    JISYFDW(0, OUTCNT) = Date.Parse(Jr_1("tb1_NENDO")).ToString("yy")   'データ作成年度
                    ' Val turns the prefecture code into a number and "00" pads it to two digits,
                    ' e.g. 7 gives "07".
                    JISYFDW(1, OUTCNT) = Val(Jr_1("tb1_TCD")).ToString("00")            '都道府県番号
                    ' The insurer code is padded to three digits, e.g. 5 gives "005".
                    JISYFDW(2, OUTCNT) = Val(Jr_1("tb1_HCD")).ToString("000")           '保険者番号
                    JISYFDW(3, OUTCNT) = "10"                                           '帳票種別⇒10:事業年報(13の1の2)
                    ' Today's date, as two digits each for year, month and day.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                  'データ作成年月日
                    ' The lookup key is HCD and TCD. "0" writes the division as a single digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & Jr_1("tb1_HCD") & " and TCD=" & Jr_1("tb1_TCD"))).ToString("0") '保険者区分 1:都道府県 2:市区町村 3:広域連合 4:国保連合会
                    ' Fills slot 6 with 84 blank characters. Slots 7–46 and 54–76 are not assigned
                    ' by this function.
                    JISYFDW(6, OUTCNT) = Space(84 + 0)   ' ダミー

                    ' Pads the base record's J0001 on the right with 10 minus LenB of the value in
                    ' spaces, e.g. a LenB of 6 adds 4 spaces. A value at LenB 10 or more is kept
                    ' whole, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(Jr_1("tb1_J0001")) < 10, Jr_1("tb1_J0001") & Space(10 - LenB(Jr_1("tb1_J0001"))), Jr_1("tb1_J0001"))    '行番号
                    ' Each amount becomes a sign character followed by 12 zero-padded digits: 45
                    ' gives "0000000000045", -123 gives "-000000000123", and zero counts as
                    ' non-negative. A fractional part is rounded away by the format, and a value
                    ' longer than 12 digits is written in full, which lengthens the field.
                    JISYFDW(77, OUTCNT) = If(Jr_1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(Jr_1("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Jr_1("tb1_J0011"))).ToString("000000000000"))       '五区分前期高齢者以外減少前人員
                    JISYFDW(78, OUTCNT) = If(Jr_1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(Jr_1("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Jr_1("tb1_J0012"))).ToString("000000000000"))       '五区分前期高齢者以外制限除外者分人員
                    JISYFDW(79, OUTCNT) = If(Jr_1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(Jr_1("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Jr_1("tb1_J0013"))).ToString("000000000000"))       '五区分前期高齢者以外加入による増加人員
                    JISYFDW(80, OUTCNT) = If(Jr_1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(Jr_1("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Jr_1("tb1_J0014"))).ToString("000000000000"))       '五区分前期高齢者以外その他の増加人員
                    JISYFDW(81, OUTCNT) = If(Jr_1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(Jr_1("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Jr_1("tb1_J0015"))).ToString("000000000000"))       '五区分前期高齢者以外脱退による減少人員
                    ' This column alone is scaled by 100000 before formatting, e.g. 1.5 becomes
                    ' 150000 and is written as "0000000150000".
                    JISYFDW(82, OUTCNT) = If(Jr_1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(Jr_1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Jr_1("tb1_J0017") * 100000)).ToString("000000000000"))       '五区分前期高齢者以外保険給付費
                    JISYFDW(83, OUTCNT) = If(Jr_1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(Jr_1("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Jr_1("tb1_J0018"))).ToString("000000000000"))       '五区分前期高齢者以外老人医療費受領額
                    JISYFDW(84, OUTCNT) = If(Jr_1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(Jr_1("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Jr_1("tb1_J0019"))).ToString("000000000000"))       '五区分前期高齢者以外訪問看護療養費

                    ' Row-number slots run from 47 (DIV 46) to 53 (DIV 52), one per record. J00
                    ' stays Nothing when the inner query returned no row or a NULL J0001.
                    JISYFDW(48, OUTCNT) = If(LenB(J00) < 10, J00 & Space(10 - LenB(J00)), J00)    '行番号
                    ' The amount variables are never Nothing, because their stVal slots were
                    ' preset to "0"; a missing companion record therefore writes "0000000000000"
                    ' in all eight of its fields.
                    JISYFDW(85, OUTCNT) = If(CDbl(J06) >= 0, "0" & Math.Abs(Decimal.Parse(J06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J06)).ToString("000000000000"))       '五区分前期高齢者減少前人員
                    JISYFDW(86, OUTCNT) = If(CDbl(J12) >= 0, "0" & Math.Abs(Decimal.Parse(J12)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J12)).ToString("000000000000"))       '五区分前期高齢者制限除外者分人員
                    JISYFDW(87, OUTCNT) = If(CDbl(J18) >= 0, "0" & Math.Abs(Decimal.Parse(J18)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J18)).ToString("000000000000"))       '五区分前期高齢者加入による増加人員
                    JISYFDW(88, OUTCNT) = If(CDbl(J24) >= 0, "0" & Math.Abs(Decimal.Parse(J24)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J24)).ToString("000000000000"))       '五区分前期高齢者その他の増加人員
                    JISYFDW(89, OUTCNT) = If(CDbl(J30) >= 0, "0" & Math.Abs(Decimal.Parse(J30)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J30)).ToString("000000000000"))       '五区分前期高齢者脱退による減少人員
                    ' Scaled by 100000 like the base record's J0017; J36 is text, so the
                    ' multiplication converts it to a number first.
                    JISYFDW(90, OUTCNT) = If(CDbl(J36) >= 0, "0" & Math.Abs(Decimal.Parse(J36 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J36 * 100000)).ToString("000000000000"))       '五区分前期高齢者保険給付費
                    JISYFDW(91, OUTCNT) = If(CDbl(J42) >= 0, "0" & Math.Abs(Decimal.Parse(J42)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J42)).ToString("000000000000"))       '五区分前期高齢者老人医療費受領額
                    JISYFDW(92, OUTCNT) = If(CDbl(J48) >= 0, "0" & Math.Abs(Decimal.Parse(J48)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J48)).ToString("000000000000"))       '五区分前期高齢者訪問看護療養費

                    ' Each record's eight amount slots start at 77+8*(DIV-46), e.g. DIV 48 (t2)
                    ' starts at 93, and its row-number slot is 47+(DIV-46).
                    JISYFDW(49, OUTCNT) = If(LenB(J01) < 10, J01 & Space(10 - LenB(J01)), J01)    '行番号
                    JISYFDW(93, OUTCNT) = If(CDbl(J07) >= 0, "0" & Math.Abs(Decimal.Parse(J07)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J07)).ToString("000000000000"))       '一般被保険者・退職被保険者等-以外減少前人員
                    JISYFDW(94, OUTCNT) = If(CDbl(J13) >= 0, "0" & Math.Abs(Decimal.Parse(J13)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J13)).ToString("000000000000"))       '一般被保険者・退職被保険者等-以外制限除外者分人員
                    JISYFDW(95, OUTCNT) = If(CDbl(J19) >= 0, "0" & Math.Abs(Decimal.Parse(J19)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J19)).ToString("000000000000"))       '一般被保険者・退職被保険者等-以外加入による増加人員
                    JISYFDW(96, OUTCNT) = If(CDbl(J25) >= 0, "0" & Math.Abs(Decimal.Parse(J25)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J25)).ToString("000000000000"))       '一般被保険者・退職被保険者等-以外その他の増加人員
                    JISYFDW(97, OUTCNT) = If(CDbl(J31) >= 0, "0" & Math.Abs(Decimal.Parse(J31)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J31)).ToString("000000000000"))       '一般被保険者・退職被保険者等-以外脱退による減少人員
                    JISYFDW(98, OUTCNT) = If(CDbl(J37) >= 0, "0" & Math.Abs(Decimal.Parse(J37 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J37 * 100000)).ToString("000000000000"))       '一般被保険者・退職被保険者等-以外保険給付費
                    JISYFDW(99, OUTCNT) = If(CDbl(J43) >= 0, "0" & Math.Abs(Decimal.Parse(J43)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J43)).ToString("000000000000"))       '一般被保険者・退職被保険者等-以外老人医療費受領額
                    JISYFDW(100, OUTCNT) = If(CDbl(J49) >= 0, "0" & Math.Abs(Decimal.Parse(J49)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J49)).ToString("000000000000"))      '一般被保険者・退職被保険者等-以外訪問看護療養費

                    JISYFDW(50, OUTCNT) = If(LenB(J02) < 10, J02 & Space(10 - LenB(J02)), J02)    '行番号
                    JISYFDW(101, OUTCNT) = If(CDbl(J08) >= 0, "0" & Math.Abs(Decimal.Parse(J08)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J08)).ToString("000000000000"))      '健康保険の対象者(家族)減少前人員
                    JISYFDW(102, OUTCNT) = If(CDbl(J14) >= 0, "0" & Math.Abs(Decimal.Parse(J14)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J14)).ToString("000000000000"))      '健康保険の対象者(家族)制限除外者分人員
                    JISYFDW(103, OUTCNT) = If(CDbl(J20) >= 0, "0" & Math.Abs(Decimal.Parse(J20)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J20)).ToString("000000000000"))      '健康保険の対象者(家族)加入による増加人員
                    JISYFDW(104, OUTCNT) = If(CDbl(J26) >= 0, "0" & Math.Abs(Decimal.Parse(J26)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J26)).ToString("000000000000"))      '健康保険の対象者(家族)その他の増加人員
                    JISYFDW(105, OUTCNT) = If(CDbl(J32) >= 0, "0" & Math.Abs(Decimal.Parse(J32)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J32)).ToString("000000000000"))      '健康保険の対象者(家族)脱退による減少人員
                    JISYFDW(106, OUTCNT) = If(CDbl(J38) >= 0, "0" & Math.Abs(Decimal.Parse(J38 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J38 * 100000)).ToString("000000000000"))     '健康保険の対象者(家族)保険給付費
                    JISYFDW(107, OUTCNT) = If(CDbl(J44) >= 0, "0" & Math.Abs(Decimal.Parse(J44)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J44)).ToString("000000000000"))      '健康保険の対象者(家族)老人医療費受領額
                    JISYFDW(108, OUTCNT) = If(CDbl(J50) >= 0, "0" & Math.Abs(Decimal.Parse(J50)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J50)).ToString("000000000000"))      '健康保険の対象者(家族)訪問看護療養費

                    JISYFDW(51, OUTCNT) = If(LenB(J03) < 10, J03 & Space(10 - LenB(J03)), J03)    '行番号
                    JISYFDW(109, OUTCNT) = If(CDbl(J09) >= 0, "0" & Math.Abs(Decimal.Parse(J09)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J09)).ToString("000000000000"))      '組合健保減少前人員
                    JISYFDW(110, OUTCNT) = If(CDbl(J15) >= 0, "0" & Math.Abs(Decimal.Parse(J15)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J15)).ToString("000000000000"))      '組合健保制限除外者分人員
                    JISYFDW(111, OUTCNT) = If(CDbl(J21) >= 0, "0" & Math.Abs(Decimal.Parse(J21)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J21)).ToString("000000000000"))      '組合健保加入による増加人員
                    JISYFDW(112, OUTCNT) = If(CDbl(J27) >= 0, "0" & Math.Abs(Decimal.Parse(J27)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J27)).ToString("000000000000"))      '組合健保その他の増加人員
                    JISYFDW(113, OUTCNT) = If(CDbl(J33) >= 0, "0" & Math.Abs(Decimal.Parse(J33)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J33)).ToString("000000000000"))      '組合健保脱退による減少人員
                    JISYFDW(114, OUTCNT) = If(CDbl(J39) >= 0, "0" & Math.Abs(Decimal.Parse(J39 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J39 * 100000)).ToString("000000000000"))    '組合健保保険給付費
                    JISYFDW(115, OUTCNT) = If(CDbl(J45) >= 0, "0" & Math.Abs(Decimal.Parse(J45)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J45)).ToString("000000000000"))      '組合健保老人医療費受領額
                    JISYFDW(116, OUTCNT) = If(CDbl(J51) >= 0, "0" & Math.Abs(Decimal.Parse(J51)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J51)).ToString("000000000000"))      '組合健保訪問看護療養費

                    JISYFDW(52, OUTCNT) = If(LenB(J04) < 10, J04 & Space(10 - LenB(J04)), J04)    '行番号
                    JISYFDW(117, OUTCNT) = If(CDbl(J10) >= 0, "0" & Math.Abs(Decimal.Parse(J10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J10)).ToString("000000000000"))      '国保組合減少前人員
                    JISYFDW(118, OUTCNT) = If(CDbl(J16) >= 0, "0" & Math.Abs(Decimal.Parse(J16)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J16)).ToString("000000000000"))      '国保組合制限除外者分人員
                    JISYFDW(119, OUTCNT) = If(CDbl(J22) >= 0, "0" & Math.Abs(Decimal.Parse(J22)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J22)).ToString("000000000000"))      '国保組合加入による増加人員
                    JISYFDW(120, OUTCNT) = If(CDbl(J28) >= 0, "0" & Math.Abs(Decimal.Parse(J28)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J28)).ToString("000000000000"))      '国保組合その他の増加人員
                    JISYFDW(121, OUTCNT) = If(CDbl(J34) >= 0, "0" & Math.Abs(Decimal.Parse(J34)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J34)).ToString("000000000000"))      '国保組合脱退による減少人員
                    JISYFDW(122, OUTCNT) = If(CDbl(J40) >= 0, "0" & Math.Abs(Decimal.Parse(J40 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J40 * 100000)).ToString("000000000000")) '国保組合保険給付費
                    JISYFDW(123, OUTCNT) = If(CDbl(J46) >= 0, "0" & Math.Abs(Decimal.Parse(J46)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J46)).ToString("000000000000"))     '国保組合老人医療費受領額
                    JISYFDW(124, OUTCNT) = If(CDbl(J52) >= 0, "0" & Math.Abs(Decimal.Parse(J52)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J52)).ToString("000000000000"))     '国保組合訪問看護療養費

                    ' The last record, DIV 52 (t6), fills row-number slot 53 and amount slots
                    ' 125–132, which are the highest slots this function writes.
                    JISYFDW(53, OUTCNT) = If(LenB(J05) < 10, J05 & Space(10 - LenB(J05)), J05)    '行番号
                    JISYFDW(125, OUTCNT) = If(CDbl(J11) >= 0, "0" & Math.Abs(Decimal.Parse(J11)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J11)).ToString("000000000000"))      '国民健康保険減少前人員
                    JISYFDW(126, OUTCNT) = If(CDbl(J17) >= 0, "0" & Math.Abs(Decimal.Parse(J17)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J17)).ToString("000000000000"))      '国民健康保険制限除外者分人員
                    JISYFDW(127, OUTCNT) = If(CDbl(J23) >= 0, "0" & Math.Abs(Decimal.Parse(J23)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J23)).ToString("000000000000"))      '国民健康保険の加入による増加人員
                    JISYFDW(128, OUTCNT) = If(CDbl(J29) >= 0, "0" & Math.Abs(Decimal.Parse(J29)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J29)).ToString("000000000000"))      '国民健康保険のその他の増加人員
                    JISYFDW(129, OUTCNT) = If(CDbl(J35) >= 0, "0" & Math.Abs(Decimal.Parse(J35)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J35)).ToString("000000000000"))      '国民健康保険の脱退による減少人員
                    JISYFDW(130, OUTCNT) = If(CDbl(J41) >= 0, "0" & Math.Abs(Decimal.Parse(J41 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J41 * 100000)).ToString("000000000000"))    '国民健康保険の保険給付費
                    JISYFDW(131, OUTCNT) = If(CDbl(J47) >= 0, "0" & Math.Abs(Decimal.Parse(J47)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J47)).ToString("000000000000"))      '国民健康保険の老人医療費受領額
                    JISYFDW(132, OUTCNT) = If(CDbl(J53) >= 0, "0" & Math.Abs(Decimal.Parse(J53)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J53)).ToString("000000000000"))      '国民健康保険訪問看護療養費


                End While
            End If

        Catch e As Exception
            ' The message gets the function name as a prefix and the original exception is kept as
            ' the inner exception, so the first failing step is still traceable.
            Throw New Exception("DJOY07013F10 " & e.Message, e)
        Finally
            ' Jr_1 and Jr_2 are disposed on both the normal and the exception path.
            If Jr_1 IsNot Nothing Then Jr_1.Dispose()
            ' Jr_2 here is the reader from the last pass; earlier ones were disposed inside the
            ' loop.
            If Jr_2 IsNot Nothing Then Jr_2.Dispose()
        End Try

        ' Reached only when every base row was processed without an exception.
        DJOY07013F10 = True

    End Function

End Class
