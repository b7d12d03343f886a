' Reads 老健 rows from JISY07001 for a range of 年度 and one 都道府県番号, optionally narrowed to one 保険者番号.
' Each row becomes one record of the class-level string table JISYFDW, indexed by the second
' dimension, filled with fixed-width text in slots 0–6, 47–61 and 77–128. For every row a second
' query fetches J1191 from JISY07002 with the same NENDO, TCD, HCD and DIV, and that value goes to
' slot 124. OUTCNT is reset to -1 and raised by one per row, so afterwards it holds the last
' filled record index and the record count is OUTCNT + 1. Callers read JISYFDW and OUTCNT after
' the function returns; any failure inside the read loop is rethrown with the method name in
' front.
Imports System.Net.Mail
Imports System.Data.SqlClient
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ' -----------------------------------------------------------------------------------
    '老健各共通　データ取得
    ' -----------------------------------------------------------------------------------
    Public Function DJOY060031(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' rs holds the main result set and rs2 is reopened for each row's JISY07002 lookup. Both
        ' start as Nothing so the Finally block can test them before disposing.
        Dim rs As OdbcDataReader = Nothing
        Dim rs2 As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim SQL2 As String = ""
        ' Resets the shared output. OUTCNT = -1 means no record yet, and the ReDim discards
        ' earlier content, leaving field slots 0..200 with a single record column 0, which the
        ' first row overwrites once OUTCNT becomes 0.
        OUTCNT = -1
        ReDim JISYFDW(200, 0)

        ' The select list is grouped by round. Each of the 15 rounds (suffix 01–15) has four
        ' columns: J1001nn 延日数, J1041nn 介護給付費, J1044nn 人数 and J1045nn 内利用者負担額. The two 費用額 totals
        ' J1021 and J1031 come first, and the tb1_ aliases are the names the loop reads by.
        SQL = "Select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ", tb1.TCD As tb1_TCD"
        SQL = SQL & ", tb1.HCD As tb1_HCD" '識別
        SQL = SQL & ", tb1.J1021 As tb1_J1021" '財政安定交付金対象総額_合計_費用額
        SQL = SQL & ", tb1.J1031 As tb1_J1031" '特定地域新型コロナウイルス感染症対策感染拡大防止等事業費補助金対象額(事後評価方式)_合計_費用額
        SQL = SQL & ", tb1.J100101 As tb1_J100101" 'ＳＴ区分_一般分(上記以外)_１回目_延日数
        SQL = SQL & ", tb1.J104101 As tb1_J104101" 'ＳＴ区分_一般分(上記以外)_１回目_介護給付費
        SQL = SQL & ", tb1.J104401 As tb1_J104401" 'ＳＴ区分_一般分(上記以外)_１回目_人数
        SQL = SQL & ", tb1.J104501 As tb1_J104501" 'ＳＴ区分_一般分(上記以外)_１回目_内利用者負担額
        SQL = SQL & ", tb1.J100102 As tb1_J100102" 'ＳＴ区分_一般分(上記以外)_２回目_延日数
        SQL = SQL & ", tb1.J104102 As tb1_J104102" 'ＳＴ区分_一般分(上記以外)_２回目_介護給付費
        SQL = SQL & ", tb1.J104402 As tb1_J104402" 'ＳＴ区分_一般分(上記以外)_２回目_人数
        SQL = SQL & ", tb1.J104502 As tb1_J104502" 'ＳＴ区分_一般分(上記以外)_２回目_内利用者負担額
        SQL = SQL & ", tb1.J100103 As tb1_J100103" 'ＳＴ区分_一般分(上記以外)_３回目_延日数
        SQL = SQL & ", tb1.J104103 As tb1_J104103" 'ＳＴ区分_一般分(上記以外)_３回目_介護給付費
        SQL = SQL & ", tb1.J104403 As tb1_J104403" 'ＳＴ区分_一般分(上記以外)_３回目_人数
        SQL = SQL & ", tb1.J104503 As tb1_J104503" 'ＳＴ区分_一般分(上記以外)_３回目_内利用者負担額
        SQL = SQL & ", tb1.J100104 As tb1_J100104" 'ＳＴ区分_一般分(上記以外)_４回目_延日数
        SQL = SQL & ", tb1.J104104 As tb1_J104104" 'ＳＴ区分_一般分(上記以外)_４回目_介護給付費
        SQL = SQL & ", tb1.J104404 As tb1_J104404" 'ＳＴ区分_一般分(上記以外)_４回目_人数
        SQL = SQL & ", tb1.J104504 As tb1_J104504" 'ＳＴ区分_一般分(上記以外)_４回目_内利用者負担額
        SQL = SQL & ", tb1.J100105 As tb1_J100105" 'ＳＴ区分_一般分(上記以外)_５回目_延日数
        SQL = SQL & ", tb1.J104105 As tb1_J104105" 'ＳＴ区分_一般分(上記以外)_５回目_介護給付費
        SQL = SQL & ", tb1.J104405 As tb1_J104405" 'ＳＴ区分_一般分(上記以外)_５回目_人数
        SQL = SQL & ", tb1.J104505 As tb1_J104505" 'ＳＴ区分_一般分(上記以外)_５回目_内利用者負担額
        SQL = SQL & ", tb1.J100106 As tb1_J100106" 'ＳＴ区分_一般分(上記以外)_６回目_延日数
        SQL = SQL & ", tb1.J104106 As tb1_J104106" 'ＳＴ区分_一般分(上記以外)_６回目_介護給付費
        SQL = SQL & ", tb1.J104406 As tb1_J104406" 'ＳＴ区分_一般分(上記以外)_６回目_人数
        SQL = SQL & ", tb1.J104506 As tb1_J104506" 'ＳＴ区分_一般分(上記以外)_６回目_内利用者負担額
        SQL = SQL & ", tb1.J100107 As tb1_J100107" 'ＳＴ区分_一般分(上記以外)_７回目_延日数
        SQL = SQL & ", tb1.J104107 As tb1_J104107" 'ＳＴ区分_一般分(上記以外)_７回目_介護給付費
        SQL = SQL & ", tb1.J104407 As tb1_J104407" 'ＳＴ区分_一般分(上記以外)_７回目_人数
        SQL = SQL & ", tb1.J104507 As tb1_J104507" 'ＳＴ区分_一般分(上記以外)_７回目_内利用者負担額
        SQL = SQL & ", tb1.J100108 As tb1_J100108" 'ＳＴ区分_一般分(上記以外)_８回目_延日数
        SQL = SQL & ", tb1.J104108 As tb1_J104108" 'ＳＴ区分_一般分(上記以外)_８回目_介護給付費
        SQL = SQL & ", tb1.J104408 As tb1_J104408" 'ＳＴ区分_一般分(上記以外)_８回目_人数
        SQL = SQL & ", tb1.J104508 As tb1_J104508" 'ＳＴ区分_一般分(上記以外)_８回目_内利用者負担額
        SQL = SQL & ", tb1.J100109 As tb1_J100109" 'ＳＴ区分_一般分(上記以外)_９回目_延日数
        SQL = SQL & ", tb1.J104109 As tb1_J104109" 'ＳＴ区分_一般分(上記以外)_９回目_介護給付費
        SQL = SQL & ", tb1.J104409 As tb1_J104409" 'ＳＴ区分_一般分(上記以外)_９回目_人数
        SQL = SQL & ", tb1.J104509 As tb1_J104509" 'ＳＴ区分_一般分(上記以外)_９回目_内利用者負担額
        SQL = SQL & ", tb1.J100110 As tb1_J100110" 'ＳＴ区分_一般分(上記以外)_10回目_延日数
        SQL = SQL & ", tb1.J104110 As tb1_J104110" 'ＳＴ区分_一般分(上記以外)_10回目_介護給付費
        SQL = SQL & ", tb1.J104410 As tb1_J104410" 'ＳＴ区分_一般分(上記以外)_10回目_人数
        SQL = SQL & ", tb1.J104510 As tb1_J104510" 'ＳＴ区分_一般分(上記以外)_10回目_内利用者負担額
        SQL = SQL & ", tb1.J100111 As tb1_J100111" 'ＳＴ区分_一般分(上記以外)_11回目_延日数
        SQL = SQL & ", tb1.J104111 As tb1_J104111" 'ＳＴ区分_一般分(上記以外)_11回目_介護給付費
        SQL = SQL & ", tb1.J104411 As tb1_J104411" 'ＳＴ区分_一般分(上記以外)_11回目_人数
        SQL = SQL & ", tb1.J104511 As tb1_J104511" 'ＳＴ区分_一般分(上記以外)_11回目_内利用者負担額
        SQL = SQL & ", tb1.J100112 As tb1_J100112" 'ＳＴ区分_一般分(上記以外)_12回目_延日数
        SQL = SQL & ", tb1.J104112 As tb1_J104112" 'ＳＴ区分_一般分(上記以外)_12回目_介護給付費
        SQL = SQL & ", tb1.J104412 As tb1_J104412" 'ＳＴ区分_一般分(上記以外)_12回目_人数
        SQL = SQL & ", tb1.J104512 As tb1_J104512" 'ＳＴ区分_一般分(上記以外)_12回目_内利用者負担額
        SQL = SQL & ", tb1.J100113 As tb1_J100113" 'ＳＴ区分_一般分(上記以外)_13回目_延日数
        SQL = SQL & ", tb1.J104113 As tb1_J104113" 'ＳＴ区分_一般分(上記以外)_13回目_介護給付費
        SQL = SQL & ", tb1.J104413 As tb1_J104413" 'ＳＴ区分_一般分(上記以外)_13回目_人数
        SQL = SQL & ", tb1.J104513 As tb1_J104513" 'ＳＴ区分_一般分(上記以外)_13回目_内利用者負担額
        SQL = SQL & ", tb1.J100114 As tb1_J100114" 'ＳＴ区分_一般分(上記以外)_14回目_延日数
        SQL = SQL & ", tb1.J104114 As tb1_J104114" 'ＳＴ区分_一般分(上記以外)_14回目_介護給付費
        SQL = SQL & ", tb1.J104414 As tb1_J104414" 'ＳＴ区分_一般分(上記以外)_14回目_人数
        SQL = SQL & ", tb1.J104514 As tb1_J104514" 'ＳＴ区分_一般分(上記以外)_14回目_内利用者負担額
        SQL = SQL & ", tb1.J100115 As tb1_J100115" 'ＳＴ区分_一般分(上記以外)_15回目_延日数
        SQL = SQL & ", tb1.J104115 As tb1_J104115" 'ＳＴ区分_一般分(上記以外)_15回目_介護給付費
        SQL = SQL & ", tb1.J104415 As tb1_J104415" 'ＳＴ区分_一般分(上記以外)_15回目_人数
        SQL = SQL & ", tb1.J104515 As tb1_J104515" 'ＳＴ区分_一般分(上記以外)_15回目_内利用者負担額

        SQL = SQL & ", tb1.NENDO  As tb1_NENDO "
        SQL = SQL & ", tb1.TCD  As tb1_TCD "
        SQL = SQL & ", tb1.HCD  As tb1_HCD "
        ' The four J12xx totals are written to slots 125–128.
        SQL = SQL & ", tb1.J1201 As tb1_J1201"             '一般分(上記以外)_回目一覧_延日数
        SQL = SQL & ", tb1.J1205 As tb1_J1205"             '一般分(上記以外)_回目一覧_介護給付費
        SQL = SQL & ", tb1.J1211 As tb1_J1211"             '一般分(上記以外)_回目一覧_人数
        SQL = SQL & ", tb1.J1215 As tb1_J1215"             '一般分(上記以外)_回目一覧_内利用者負担額

        ' JISY07001 supplies every written field except J1191, which comes from JISY07002.
        SQL = SQL & " from JISY07001 As tb1 "
        ' An empty 保険者番号 selects every insurer of the prefecture. Otherwise the Else branch adds
        ' tb1.HCD equal to the parsed number, and both branches share the remaining filters.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds are quoted with single quotes doubled, and BETWEEN includes both
            ' ends. TCD (and HCD in the other branch) go through Long.Parse with the invariant
            ' culture, so "07" becomes 7. A non-numeric value throws FormatException here, before
            ' the Try, so it is not prefixed with the method name. Rows must also exist in 保険者マスタ,
            ' have J_FPD = 1 in 報告マスタ, have an HCD other than '901' to '914', and have DIV = 02.
            SQL = SQL & " where " _
               & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
               & "  and   tb1.TCD=" & Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture) _
               & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
               & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
               & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" _
               & "   and   tb1.DIV=02"
        Else
            '保険者指定
            SQL = SQL & " where " _
               & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
               & "  and   tb1.TCD=" & Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture) _
               & "   and   tb1.HCD=" & Long.Parse(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture) _
               & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
               & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
               & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" _
               & "   and   tb1.DIV=02 "
        End If

        ' The result stays False until the loop finishes. Because the Catch rethrows, the function
        ' only returns normally through the final assignment to True.
        DJOY060031 = False
        Try

            ' ExecuteSql2 hands back an OdbcDataReader that this method disposes in Finally.
            rs = dbj.ExecuteSql2(SQL)

            ' With no matching rows the loop is skipped, OUTCNT stays -1, and the function still
            ' returns True. Callers must check OUTCNT, not the result, to detect an empty run.
            If rs.HasRows Then
                Do While rs.Read
                    ' NENDO is read as a Date and reformatted to yyyy/MM/dd for the lookup. In a
                    ' .NET custom format "/" is the current culture's date separator, so the text
                    ' sent depends on that setting.
                    Dim WY As Date = rs("tb1_NENDO")
                    ' DIV=02 in the lookup repeats the main query's filter, so only the matching
                    ' division is read from JISY07002.
                    SQL2 = ""
                    SQL2 = SQL2 + "SELECT t1.J1191 As t1_J1191"
                    SQL2 = SQL2 & " FROM JISY07002 As t1"
                    ' TCD and HCD are taken unquoted from the current main row, so the lookup
                    ' targets the same key as the record being written.
                    SQL2 = SQL2 & " WHERE " & " t1.NENDO='" & WY.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & rs("tb1_TCD") _
                     & " AND t1.HCD=" & rs("tb1_HCD")
                    SQL2 = SQL2 & " AND t1.DIV=02"
                    ' Each row opens a fresh reader, and the previous one is disposed first so
                    ' only one rs2 is open at a time. Finally disposes the last one.
                    If rs2 IsNot Nothing Then rs2.Dispose()
                    rs2 = dbj.ExecuteSql2(SQL2)
                    ' A new array is made per row, so one row's J1191 never carries over into the
                    ' next record.
                    Dim DJOY060031_FLD(1) As String
                    ' Only the first lookup row is used. An empty result or a DBNull J1191 leaves
                    ' slot 0 as Nothing.
                    If rs2.HasRows AndAlso rs2.Read() Then
                        If Not IsDBNull(rs2("t1_J1191")) Then
                            DJOY060031_FLD(0) = rs2("t1_J1191")
                        End If
                    End If
                    ' A Nothing here is written as zero in field 124.
                    Dim wJ1191 As String = If(DJOY060031_FLD(0), "0")

                    ' OUTCNT moves first so it names the record being written. ReDim Preserve can
                    ' only change the last dimension, which is why records run along the second
                    ' index while the 201 field slots stay fixed. Each call reallocates and copies
                    ' the array.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    'データ設定----------
                    JISYFDW(0, OUTCNT) = Date.Parse(rs("tb1_NENDO")).ToString("yy") '年度
                    ' Val followed by "00" or "000" padding: TCD 7 becomes "07" and HCD 12 becomes
                    ' "012". A value without leading digits gives zeros.
                    JISYFDW(1, OUTCNT) = Val(rs("tb1_TCD")).ToString("00")          '都道府県番号
                    JISYFDW(2, OUTCNT) = Val(rs("tb1_HCD")).ToString("000")         '保険者番号
                    JISYFDW(3, OUTCNT) = "01"                                       '規定番号
                    ' Slot 4 is today's date as yyMMdd, so output built on different days differs
                    ' even for identical data.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")              'システム日付
                    ' Slot 5 is the DIV of the 保険者マスタ row for this HCD and TCD, fetched through
                    ' Refer2. Val turns a non-numeric answer into 0, written as one digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rs("tb1_HCD") & " and TCD=" & rs("tb1_TCD"))).ToString("0")        '事業所区分
                    ' Slot 6 is filled with 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)                       '予備
                    ' This is the signed amount pattern used for every money slot: "0" for zero or
                    ' positive, "-" for negative, then the absolute value zero-padded to 12
                    ' digits, 13 characters in all. For example, 1234 gives "0000000001234" and
                    ' -56 gives "-000000000056". The comparison and Decimal.Parse run on the raw
                    ' column value, with no DBNull check as made for J1191.
                    JISYFDW(77, OUTCNT) = If(rs("tb1_J1021") >= 0,
                                        "0" & Math.Abs(Decimal.Parse(rs("tb1_J1021"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J1021"))).ToString("000000000000"))             '財政安定交付金対象総額_合計_費用額
                    JISYFDW(78, OUTCNT) = If(rs("tb1_J1031") >= 0,
                                        "0" & Math.Abs(Decimal.Parse(rs("tb1_J1031"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J1031"))).ToString("000000000000"))             '特定地域新型コロナウイルス感染症対策感染拡大防止等事業費補助金対象額(事後評価方式)_合計_費用額
                    ' 延日数 slots are text, not numbers. When LenB of the value is under 10, spaces
                    ' are appended up to 10, so a value measuring 3 gets 7 spaces; values
                    ' measuring 10 or more are copied unchanged. Round n goes to slot 46+n.
                    JISYFDW(47, OUTCNT) = If(LenB(rs("tb1_J100101")) < 10, rs("tb1_J100101") & New String(" "c, 10 - LenB(rs("tb1_J100101"))), rs("tb1_J100101"))       'ＳＴ区分_一般分(上記以外)_１回目_延日数
                    JISYFDW(79, OUTCNT) = If(rs("tb1_J104101") >= 0,
                                        "0" & Math.Abs(Decimal.Parse(rs("tb1_J104101"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J104101"))).ToString("000000000000"))             'ＳＴ区分_一般分(上記以外)_１回目_介護給付費
                    ' 人数 slots multiply the value by 100000 before formatting and always start
                    ' with "0". For example, 3 becomes "0000000300000" and 1.5 becomes
                    ' "0000000150000". Because of Math.Abs, a negative count is written like its
                    ' positive value.
                    JISYFDW(80, OUTCNT) = "0" & Math.Abs(Decimal.Parse(rs("tb1_J104401") * 100000)).ToString("000000000000").ToString        'ＳＴ区分_一般分(上記以外)_１回目_人数
                    ' Per round n, 介護給付費 goes to slot 79+3(n-1), 人数 to 80+3(n-1) and 内利用者負担額 to
                    ' 81+3(n-1). Round 1 uses slots 79, 80 and 81; round 15 uses 121, 122 and 123.
                    JISYFDW(81, OUTCNT) = If(rs("tb1_J104501") >= 0,
                                        "0" & Math.Abs(Decimal.Parse(rs("tb1_J104501"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J104501"))).ToString("000000000000"))             'ＳＴ区分_一般分(上記以外)_１回目_内利用者負担額
                    ' Round 2 follows the same layout: slot 48 for 延日数 and slots 82–84 for the
                    ' three amounts.
                    JISYFDW(48, OUTCNT) = If(LenB(rs("tb1_J100102")) < 10, rs("tb1_J100102") & New String(" "c, 10 - LenB(rs("tb1_J100102"))), rs("tb1_J100102"))       'ＳＴ区分_一般分(上記以外)_２回目_延日数
                    JISYFDW(82, OUTCNT) = If(rs("tb1_J104102") >= 0,
                                        "0" & Math.Abs(Decimal.Parse(rs("tb1_J104102"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J104102"))).ToString("000000000000"))             'ＳＴ区分_一般分(上記以外)_２回目_介護給付費
                    JISYFDW(83, OUTCNT) = "0" & Math.Abs(Decimal.Parse(rs("tb1_J104402") * 100000)).ToString("000000000000").ToString        'ＳＴ区分_一般分(上記以外)_２回目_人数
                    JISYFDW(84, OUTCNT) = If(rs("tb1_J104502") >= 0,
                                        "0" & Math.Abs(Decimal.Parse(rs("tb1_J104502"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J104502"))).ToString("000000000000"))             'ＳＴ区分_一般分(上記以外)_２回目_内利用者負担額
                    JISYFDW(49, OUTCNT) = If(LenB(rs("tb1_J100103")) < 10, rs("tb1_J100103") & New String(" "c, 10 - LenB(rs("tb1_J100103"))), rs("tb1_J100103"))       'ＳＴ区分_一般分(上記以外)_３回目_延日数
                    JISYFDW(85, OUTCNT) = If(rs("tb1_J104103") >= 0,
                                        "0" & Math.Abs(Decimal.Parse(rs("tb1_J104103"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J104103"))).ToString("000000000000"))             'ＳＴ区分_一般分(上記以外)_３回目_介護給付費
                    JISYFDW(86, OUTCNT) = "0" & Math.Abs(Decimal.Parse(rs("tb1_J104403") * 100000)).ToString("000000000000").ToString        'ＳＴ区分_一般分(上記以外)_３回目_人数
                    JISYFDW(87, OUTCNT) = If(rs("tb1_J104503") >= 0,
                                        "0" & Math.Abs(Decimal.Parse(rs("tb1_J104503"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J104503"))).ToString("000000000000"))             'ＳＴ区分_一般分(上記以外)_３回目_内利用者負担額
                    JISYFDW(50, OUTCNT) = If(LenB(rs("tb1_J100104")) < 10, rs("tb1_J100104") & New String(" "c, 10 - LenB(rs("tb1_J100104"))), rs("tb1_J100104"))       'ＳＴ区分_一般分(上記以外)_４回目_延日数
                    JISYFDW(88, OUTCNT) = If(rs("tb1_J104104") >= 0,
                                        "0" & Math.Abs(Decimal.Parse(rs("tb1_J104104"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J104104"))).ToString("000000000000"))             'ＳＴ区分_一般分(上記以外)_４回目_介護給付費
                    JISYFDW(89, OUTCNT) = "0" & Math.Abs(Decimal.Parse(rs("tb1_J104404") * 100000)).ToString("000000000000").ToString        'ＳＴ区分_一般分(上記以外)_４回目_人数
                    JISYFDW(90, OUTCNT) = If(rs("tb1_J104504") >= 0,
                                        "0" & Math.Abs(Decimal.Parse(rs("tb1_J104504"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J104504"))).ToString("000000000000"))             'ＳＴ区分_一般分(上記以外)_４回目_内利用者負担額
                    JISYFDW(51, OUTCNT) = If(LenB(rs("tb1_J100105")) < 10, rs("tb1_J100105") & New String(" "c, 10 - LenB(rs("tb1_J100105"))), rs("tb1_J100105"))       'ＳＴ区分_一般分(上記以外)_５回目_延日数
                    JISYFDW(91, OUTCNT) = If(rs("tb1_J104105") >= 0,
                                        "0" & Math.Abs(Decimal.Parse(rs("tb1_J104105"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J104105"))).ToString("000000000000"))             'ＳＴ区分_一般分(上記以外)_５回目_介護給付費
                    JISYFDW(92, OUTCNT) = "0" & Math.Abs(Decimal.Parse(rs("tb1_J104405") * 100000)).ToString("000000000000").ToString        'ＳＴ区分_一般分(上記以外)_５回目_人数
                    JISYFDW(93, OUTCNT) = If(rs("tb1_J104505") >= 0,
                                        "0" & Math.Abs(Decimal.Parse(rs("tb1_J104505"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J104505"))).ToString("000000000000"))             'ＳＴ区分_一般分(上記以外)_５回目_内利用者負担額
                    JISYFDW(52, OUTCNT) = If(LenB(rs("tb1_J100106")) < 10, rs("tb1_J100106") & New String(" "c, 10 - LenB(rs("tb1_J100106"))), rs("tb1_J100106"))       'ＳＴ区分_一般分(上記以外)_６回目_延日数
                    JISYFDW(94, OUTCNT) = If(rs("tb1_J104106") >= 0,
                                        "0" & Math.Abs(Decimal.Parse(rs("tb1_J104106"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J104106"))).ToString("000000000000"))             'ＳＴ区分_一般分(上記以外)_６回目_介護給付費
                    JISYFDW(95, OUTCNT) = "0" & Math.Abs(Decimal.Parse(rs("tb1_J104406") * 100000)).ToString("000000000000").ToString        'ＳＴ区分_一般分(上記以外)_６回目_人数
                    JISYFDW(96, OUTCNT) = If(rs("tb1_J104506") >= 0,
                                        "0" & Math.Abs(Decimal.Parse(rs("tb1_J104506"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J104506"))).ToString("000000000000"))             'ＳＴ区分_一般分(上記以外)_６回目_内利用者負担額
                    JISYFDW(53, OUTCNT) = If(LenB(rs("tb1_J100107")) < 10, rs("tb1_J100107") & New String(" "c, 10 - LenB(rs("tb1_J100107"))), rs("tb1_J100107"))       'ＳＴ区分_一般分(上記以外)_７回目_延日数
                    JISYFDW(97, OUTCNT) = If(rs("tb1_J104107") >= 0,
                                        "0" & Math.Abs(Decimal.Parse(rs("tb1_J104107"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J104107"))).ToString("000000000000"))             'ＳＴ区分_一般分(上記以外)_７回目_介護給付費
                    JISYFDW(98, OUTCNT) = "0" & Math.Abs(Decimal.Parse(rs("tb1_J104407") * 100000)).ToString("000000000000").ToString        'ＳＴ区分_一般分(上記以外)_７回目_人数
                    JISYFDW(99, OUTCNT) = If(rs("tb1_J104507") >= 0,
                                        "0" & Math.Abs(Decimal.Parse(rs("tb1_J104507"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J104507"))).ToString("000000000000"))             'ＳＴ区分_一般分(上記以外)_７回目_内利用者負担額
                    ' Round 8 lands in slot 54 and slots 100–102 by the same 46+n and 79+3(n-1)
                    ' rules.
                    JISYFDW(54, OUTCNT) = If(LenB(rs("tb1_J100108")) < 10, rs("tb1_J100108") & New String(" "c, 10 - LenB(rs("tb1_J100108"))), rs("tb1_J100108"))       'ＳＴ区分_一般分(上記以外)_８回目_延日数
                    JISYFDW(100, OUTCNT) = If(rs("tb1_J104108") >= 0,
                                        "0" & Math.Abs(Decimal.Parse(rs("tb1_J104108"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J104108"))).ToString("000000000000"))             'ＳＴ区分_一般分(上記以外)_８回目_介護給付費
                    JISYFDW(101, OUTCNT) = "0" & Math.Abs(Decimal.Parse(rs("tb1_J104408") * 100000)).ToString("000000000000").ToString        'ＳＴ区分_一般分(上記以外)_８回目_人数
                    JISYFDW(102, OUTCNT) = If(rs("tb1_J104508") >= 0,
                                        "0" & Math.Abs(Decimal.Parse(rs("tb1_J104508"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J104508"))).ToString("000000000000"))             'ＳＴ区分_一般分(上記以外)_８回目_内利用者負担額
                    JISYFDW(55, OUTCNT) = If(LenB(rs("tb1_J100109")) < 10, rs("tb1_J100109") & New String(" "c, 10 - LenB(rs("tb1_J100109"))), rs("tb1_J100109"))       'ＳＴ区分_一般分(上記以外)_９回目_延日数
                    JISYFDW(103, OUTCNT) = If(rs("tb1_J104109") >= 0,
                                        "0" & Math.Abs(Decimal.Parse(rs("tb1_J104109"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J104109"))).ToString("000000000000"))             'ＳＴ区分_一般分(上記以外)_９回目_介護給付費
                    JISYFDW(104, OUTCNT) = "0" & Math.Abs(Decimal.Parse(rs("tb1_J104409") * 100000)).ToString("000000000000").ToString        'ＳＴ区分_一般分(上記以外)_９回目_人数
                    JISYFDW(105, OUTCNT) = If(rs("tb1_J104509") >= 0,
                                        "0" & Math.Abs(Decimal.Parse(rs("tb1_J104509"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J104509"))).ToString("000000000000"))             'ＳＴ区分_一般分(上記以外)_９回目_内利用者負担額
                    JISYFDW(56, OUTCNT) = If(LenB(rs("tb1_J100110")) < 10, rs("tb1_J100110") & New String(" "c, 10 - LenB(rs("tb1_J100110"))), rs("tb1_J100110"))       'ＳＴ区分_一般分(上記以外)_10回目_延日数
                    JISYFDW(106, OUTCNT) = If(rs("tb1_J104110") >= 0,
                                        "0" & Math.Abs(Decimal.Parse(rs("tb1_J104110"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J104110"))).ToString("000000000000"))             'ＳＴ区分_一般分(上記以外)_10回目_介護給付費
                    JISYFDW(107, OUTCNT) = "0" & Math.Abs(Decimal.Parse(rs("tb1_J104410") * 100000)).ToString("000000000000").ToString        'ＳＴ区分_一般分(上記以外)_10回目_人数
                    JISYFDW(108, OUTCNT) = If(rs("tb1_J104510") >= 0,
                                        "0" & Math.Abs(Decimal.Parse(rs("tb1_J104510"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J104510"))).ToString("000000000000"))             'ＳＴ区分_一般分(上記以外)_10回目_内利用者負担額
                    JISYFDW(57, OUTCNT) = If(LenB(rs("tb1_J100111")) < 10, rs("tb1_J100111") & New String(" "c, 10 - LenB(rs("tb1_J100111"))), rs("tb1_J100111"))       'ＳＴ区分_一般分(上記以外)_11回目_延日数
                    JISYFDW(109, OUTCNT) = If(rs("tb1_J104111") >= 0,
                                        "0" & Math.Abs(Decimal.Parse(rs("tb1_J104111"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J104111"))).ToString("000000000000"))             'ＳＴ区分_一般分(上記以外)_11回目_介護給付費
                    JISYFDW(110, OUTCNT) = "0" & Math.Abs(Decimal.Parse(rs("tb1_J104411") * 100000)).ToString("000000000000").ToString        'ＳＴ区分_一般分(上記以外)_11回目_人数
                    JISYFDW(111, OUTCNT) = If(rs("tb1_J104511") >= 0,
                                        "0" & Math.Abs(Decimal.Parse(rs("tb1_J104511"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J104511"))).ToString("000000000000"))             'ＳＴ区分_一般分(上記以外)_11回目_内利用者負担額
                    JISYFDW(58, OUTCNT) = If(LenB(rs("tb1_J100112")) < 10, rs("tb1_J100112") & New String(" "c, 10 - LenB(rs("tb1_J100112"))), rs("tb1_J100112"))       'ＳＴ区分_一般分(上記以外)_12回目_延日数
                    JISYFDW(112, OUTCNT) = If(rs("tb1_J104112") >= 0,
                                        "0" & Math.Abs(Decimal.Parse(rs("tb1_J104112"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J104112"))).ToString("000000000000"))             'ＳＴ区分_一般分(上記以外)_12回目_介護給付費
                    JISYFDW(113, OUTCNT) = "0" & Math.Abs(Decimal.Parse(rs("tb1_J104412") * 100000)).ToString("000000000000").ToString        'ＳＴ区分_一般分(上記以外)_12回目_人数
                    JISYFDW(114, OUTCNT) = If(rs("tb1_J104512") >= 0,
                                        "0" & Math.Abs(Decimal.Parse(rs("tb1_J104512"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J104512"))).ToString("000000000000"))             'ＳＴ区分_一般分(上記以外)_12回目_内利用者負担額
                    JISYFDW(59, OUTCNT) = If(LenB(rs("tb1_J100113")) < 10, rs("tb1_J100113") & New String(" "c, 10 - LenB(rs("tb1_J100113"))), rs("tb1_J100113"))       'ＳＴ区分_一般分(上記以外)_13回目_延日数
                    JISYFDW(115, OUTCNT) = If(rs("tb1_J104113") >= 0,
                                        "0" & Math.Abs(Decimal.Parse(rs("tb1_J104113"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J104113"))).ToString("000000000000"))             'ＳＴ区分_一般分(上記以外)_13回目_介護給付費
                    JISYFDW(116, OUTCNT) = "0" & Math.Abs(Decimal.Parse(rs("tb1_J104413") * 100000)).ToString("000000000000").ToString        'ＳＴ区分_一般分(上記以外)_13回目_人数
                    JISYFDW(117, OUTCNT) = If(rs("tb1_J104513") >= 0,
                                        "0" & Math.Abs(Decimal.Parse(rs("tb1_J104513"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J104513"))).ToString("000000000000"))             'ＳＴ区分_一般分(上記以外)_13回目_内利用者負担額
                    JISYFDW(60, OUTCNT) = If(LenB(rs("tb1_J100114")) < 10, rs("tb1_J100114") & New String(" "c, 10 - LenB(rs("tb1_J100114"))), rs("tb1_J100114"))       'ＳＴ区分_一般分(上記以外)_14回目_延日数
                    JISYFDW(118, OUTCNT) = If(rs("tb1_J104114") >= 0,
                                        "0" & Math.Abs(Decimal.Parse(rs("tb1_J104114"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J104114"))).ToString("000000000000"))             'ＳＴ区分_一般分(上記以外)_14回目_介護給付費
                    JISYFDW(119, OUTCNT) = "0" & Math.Abs(Decimal.Parse(rs("tb1_J104414") * 100000)).ToString("000000000000").ToString        'ＳＴ区分_一般分(上記以外)_14回目_人数
                    JISYFDW(120, OUTCNT) = If(rs("tb1_J104514") >= 0,
                                        "0" & Math.Abs(Decimal.Parse(rs("tb1_J104514"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J104514"))).ToString("000000000000"))             'ＳＴ区分_一般分(上記以外)_14回目_内利用者負担額
                    ' Round 15 is the last round: slot 61 and slots 121–123. Slots 62–76 are not
                    ' written by this method.
                    JISYFDW(61, OUTCNT) = If(LenB(rs("tb1_J100115")) < 10, rs("tb1_J100115") & New String(" "c, 10 - LenB(rs("tb1_J100115"))), rs("tb1_J100115"))       'ＳＴ区分_一般分(上記以外)_15回目_延日数
                    JISYFDW(121, OUTCNT) = If(rs("tb1_J104115") >= 0,
                                        "0" & Math.Abs(Decimal.Parse(rs("tb1_J104115"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J104115"))).ToString("000000000000"))             'ＳＴ区分_一般分(上記以外)_15回目_介護給付費
                    ' Round 15's 人数 goes to slot 122, that is 80+3×14, with the same 100000
                    ' scaling as round 1.
                    JISYFDW(122, OUTCNT) = "0" & Math.Abs(Decimal.Parse(rs("tb1_J104415") * 100000)).ToString("000000000000").ToString        'ＳＴ区分_一般分(上記以外)_15回目_人数
                    JISYFDW(123, OUTCNT) = If(rs("tb1_J104515") >= 0,
                                        "0" & Math.Abs(Decimal.Parse(rs("tb1_J104515"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J104515"))).ToString("000000000000"))             'ＳＴ区分_一般分(上記以外)_15回目_内利用者負担額

                    ' wJ1191 is a string, and the >= 0 test and Decimal.Parse convert it. A
                    ' default of "0" becomes "0000000000000"; a lookup value of -10 becomes
                    ' "-000000000010".
                    JISYFDW(124, OUTCNT) = If(wJ1191 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(wJ1191)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(wJ1191)).ToString("000000000000"))
                    ' Slots 125–128 take the J12xx totals. Slot 127, a 人数 total, uses the plain
                    ' signed pattern without the 100000 scaling applied to the per-round 人数.
                    JISYFDW(125, OUTCNT) = If(rs("tb1_J1201") >= 0,
                                        "0" & Math.Abs(Decimal.Parse(rs("tb1_J1201"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J1201"))).ToString("000000000000"))             '一般分(上記以外)_回目一覧_延日数
                    JISYFDW(126, OUTCNT) = If(rs("tb1_J1205") >= 0,
                                        "0" & Math.Abs(Decimal.Parse(rs("tb1_J1205"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J1205"))).ToString("000000000000"))             '一般分(上記以外)_回目一覧_介護給付費
                    JISYFDW(127, OUTCNT) = If(rs("tb1_J1211") >= 0,
                                        "0" & Math.Abs(Decimal.Parse(rs("tb1_J1211"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J1211"))).ToString("000000000000"))             '一般分(上記以外)_回目一覧_人数
                    JISYFDW(128, OUTCNT) = If(rs("tb1_J1215") >= 0,
                                        "0" & Math.Abs(Decimal.Parse(rs("tb1_J1215"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J1215"))).ToString("000000000000"))             '一般分(上記以外)_回目一覧_内利用者負担額
                Loop
            End If

        Catch ex As Exception
            ' Any exception inside the Try, including SQL, conversion and parse errors, is
            ' rethrown with "DJOY060031 " before the message and the original as InnerException.
            ' JISYFDW and OUTCNT then hold the rows completed so far, plus the failing record,
            ' which may be only partly filled.
            Throw New Exception("DJOY060031 " & ex.Message, ex)
        Finally
            ' Both readers are disposed on success and on failure alike.
            If rs IsNot Nothing Then rs.Dispose()
            If rs2 IsNot Nothing Then rs2.Dispose()
        End Try

        ' This line is reached only when the Try completes without an exception.
        DJOY060031 = True
    End Function

End Class
