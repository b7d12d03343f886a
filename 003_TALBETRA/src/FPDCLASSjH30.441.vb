' Exports rows of JISY08F121Z into the string array JISYFDW, one record per matching outer row. It
' first selects DIV 15 rows for a year range and a prefecture, optionally narrowed to one insurer.
' For each of those rows it runs two more lookups keyed by the row's year, prefecture and insurer.
' One is a fifteen-way self-join that collects J0161 for DIV 01 to 15, and the other is a
' single-row read of JISY08F122Z. Values from all three sources become fixed-width text in column
' OUTCNT of JISYFDW, and OUTCNT and JISYFDW are shared with the rest of the class. The outer
' reader stays open for the whole loop, while the inner reader is disposed before each reuse.
Imports System.Data.Odbc
Imports System.Web.HttpContext
Imports System.Web
Imports System.Data.OleDb

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Appends one output record per matching year and insurer to JISYFDW. It returns True when it
    ''' finishes, including when nothing matched.
    ''' </summary>
    Public Function DJOY07011FZ03(ByVal g開始年度 As String,
                                         ByVal g終了年度 As String,
                                         ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                                         ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String
                                         ) As Boolean
        ' Declared before the Try and set to Nothing so the Finally block can test it. If the
        ' outer query throws, nothing is assigned and no Dispose is attempted. It stays open for
        ' the whole loop while objCmd2 is opened and closed beneath it.
        Dim objCmd As Odbc.OdbcDataReader = Nothing
        ' Reused for both inner lookups of every outer row. Each reassignment is preceded by a
        ' Dispose of the previous reader, so at most one inner reader is open at a time.
        Dim objCmd2 As Odbc.OdbcDataReader = Nothing

        ' Text of the outer query, which is built once before the loop and run once.
        Dim strResult As String = ""
        ' Text of each inner query, which is cleared and rebuilt twice per outer row: once for the
        ' join and once for JISY08F122Z.
        Dim strSQL As String = ""
        ' Every column gets a tb1_ alias, and the loop reads the row only by these alias names.
        ' Renaming an alias here means changing the matching objCmd lookups below.
        strResult = "Select "
        strResult = strResult & " tb1.NENDO As tb1_NENDO"
        strResult = strResult & ", tb1.TCD As tb1_TCD"
        strResult = strResult & ", tb1.HCD As tb1_HCD"
        ' J0001 feeds the padded name in field 47, and J0011 to J0019 feed fields 77 to 85 in
        ' order.
        strResult = strResult & ", tb1.J0001 As tb1_J0001"
        strResult = strResult & ", tb1.J0011 As tb1_J0011"
        strResult = strResult & ", tb1.J0012 As tb1_J0012"
        strResult = strResult & ", tb1.J0013 As tb1_J0013"
        strResult = strResult & ", tb1.J0014 As tb1_J0014"
        strResult = strResult & ", tb1.J0015 As tb1_J0015"
        strResult = strResult & ", tb1.J0016 As tb1_J0016"
        strResult = strResult & ", tb1.J0017 As tb1_J0017"
        strResult = strResult & ", tb1.J0018 As tb1_J0018"
        strResult = strResult & ", tb1.J0019 As tb1_J0019"
        strResult = strResult & ", tb1.NENDO  As tb1_NENDO "
        strResult = strResult & ", tb1.TCD  As tb1_TCD "
        strResult = strResult & ", tb1.HCD  As tb1_HCD "
        ' The loop reads this same table again with DIV 01 to 15, while this query keeps only DIV
        ' 15 rows. Each outer row is therefore one year, prefecture and insurer combination whose
        ' DIV 15 row exists.
        strResult = strResult & " from JISY08F121Z As tb1 "
        ' An empty insurer number selects every insurer in the prefecture, and a filled one limits
        ' the query to that insurer. Both branches keep only DIV 15 rows, insurers present in
        ' 保険者マスタ, those whose J_FPD flag is 1, and HCD values outside 901 to 914.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Quotes in the year bounds are doubled so a value cannot end the string literal
            ' early.
            strResult = strResult & " where " &
                                        " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " &
              " and   tb1.TCD=" & ToSqlInteger(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) &
              "  and   tb1.DIV=15" &
                                   " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                                   " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " &
                                                              " and   HCD=tb1.HCD)=1" &
                                             " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else '通常
            ' This branch matches the prefecture-wide one except for the added HCD equality. Any
            ' change to the filters has to be made in both branches to keep them aligned.
            strResult = strResult & " where " &
                                        " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " &
              " and   tb1.TCD=" & ToSqlInteger(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) &
                 "   and   tb1.HCD=" & ToSqlInteger(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) &
              "   and   tb1.DIV=15" &
                                   " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                                   " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " &
                                                              " and   HCD=tb1.HCD)=1" &
                                             " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' Every failure comes back as a thrown exception, never as False. That includes a bad
        ' prefecture or insurer number, which throws while the query is built, before the Try.
        DJOY07011FZ03 = False
        ' The Try covers the outer query, every inner query and all formatting. If any row fails,
        ' the call stops. Records already appended for earlier rows, plus the partly filled
        ' current one, stay in JISYFDW, and OUTCNT stays raised for them.
        Try

            '処理月までの状態を取得する。
            objCmd = dbj.ExecuteSql2(strResult)

            ' When no rows match, no record is added and OUTCNT is left unchanged.
            If objCmd.HasRows = True Then

                ' Read moves to the next row and returns False after the last one, so each outer
                ' row yields exactly one appended record unless an exception stops the loop.
                Do Until objCmd.Read = False

                    ' NENDO must convert to Date here, or the call fails. The same value formats
                    ' the year field and the keys for the next two queries.
                    Dim JISY_DATE As Date = objCmd("tb1_NENDO")

                    ' Cleared because the text is built by appending; without this, the previous
                    ' row's query text would prefix the new one.
                    strSQL = ""
                    ' Joins fifteen copies of the same table, one per DIV 01 to 15, all for this
                    ' record's year, prefecture and insurer. If any one DIV row is absent, the
                    ' join returns no rows and every J0161 value stays "0".
                    strSQL = strSQL & "SELECT t1.J0161 As t1_J0161,t2.J0161 As t2_J0161,t3.J0161 As t3_J0161,t4.J0161 As t4_J0161,t5.J0161 As t5_J0161,t6.J0161 As t6_J0161,t7.J0161 As t7_J0161,t8.J0161 As t8_J0161,t9.J0161 As t9_J0161,t10.J0161 As t10_J0161,t11.J0161 As t11_J0161,t12.J0161 As t12_J0161,t13.J0161 As t13_J0161,t14.J0161 As t14_J0161,t15.J0161 As t15_J0161"
                    ' Fifteen aliases of one table in a comma join. The WHERE clause below ties
                    ' each alias to t1 on NENDO, TCD and HCD, so the result has one row per
                    ' combination of matching DIV rows.
                    strSQL = strSQL & " FROM JISY08F121Z As t1,JISY08F121Z As t2,JISY08F121Z As t3,JISY08F121Z As t4,JISY08F121Z As t5,JISY08F121Z As t6,JISY08F121Z As t7,JISY08F121Z As t8,JISY08F121Z As t9,JISY08F121Z As t10,JISY08F121Z As t11,JISY08F121Z As t12,JISY08F121Z As t13,JISY08F121Z As t14,JISY08F121Z As t15"
                    ' TCD and HCD are taken from the outer row and written into the text as bare
                    ' numbers. NENDO is rewritten in the form yyyy/MM/dd.
                    strSQL = strSQL & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD" &
                                     " AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD" &
                                     " AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD" &
                                     " AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD" &
                                     " AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD" &
                                     " AND t1.NENDO = t7.NENDO AND t1.TCD   = t7.TCD AND t1.HCD   = t7.HCD" &
                                     " AND t1.NENDO = t8.NENDO AND t1.TCD   = t8.TCD AND t1.HCD   = t8.HCD" &
                                     " AND t1.NENDO = t9.NENDO AND t1.TCD   = t9.TCD AND t1.HCD   = t9.HCD" &
                                     " AND t1.NENDO = t10.NENDO AND t1.TCD   = t10.TCD AND t1.HCD   = t10.HCD" &
                                     " AND t1.NENDO = t11.NENDO AND t1.TCD   = t11.TCD AND t1.HCD   = t11.HCD" &
                                     " AND t1.NENDO = t12.NENDO AND t1.TCD   = t12.TCD AND t1.HCD   = t12.HCD" &
                                     " AND t1.NENDO = t13.NENDO AND t1.TCD   = t13.TCD AND t1.HCD   = t13.HCD" &
                                     " AND t1.NENDO = t14.NENDO AND t1.TCD   = t14.TCD AND t1.HCD   = t14.HCD" &
                                     " AND t1.NENDO = t15.NENDO AND t1.TCD   = t15.TCD AND t1.HCD   = t15.HCD" &
                                     " AND  t1.NENDO='" & JISY_DATE.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & objCmd("tb1_TCD") & " AND t1.HCD=" & objCmd("tb1_HCD")
                    ' Each alias is pinned to one DIV, so tk reads DIV k. For example, the DIV 07
                    ' value arrives as t7_J0161, lands in index 6, becomes Switch_07 and is
                    ' written to field 92.
                    strSQL = strSQL & " AND t1.DIV=01 AND t2.DIV=02 AND t3.DIV=03 AND t4.DIV=04 AND t5.DIV=05 AND t6.DIV=06 AND t7.DIV=07 AND t8.DIV=08 AND t9.DIV=09 AND t10.DIV=10 AND t11.DIV=11 AND t12.DIV=12 AND t13.DIV=13 AND t14.DIV=14 AND t15.DIV=15"
                    '処理月までの状態を取得する。
                    If objCmd2 IsNot Nothing Then objCmd2.Dispose()
                    ' The Dispose just above releases the reader left from the previous outer
                    ' row's JISY08F122Z lookup. On the first row objCmd2 is still Nothing, so the
                    ' Dispose is skipped.
                    objCmd2 = dbj.ExecuteSql2(strSQL)

                    ' Indexes 0 to 14 hold the J0161 values of DIV 01 to 15 in order. Index 15 is
                    ' never set.
                    Dim t0002_J0161(15) As String
                    ' The array is new on each pass of the outer loop, so its elements start as
                    ' Nothing. Setting them to "0" gives the later comparison and Decimal.Parse a
                    ' numeric text for any DIV whose value is missing.
                    For k As Integer = 0 To 14
                        t0002_J0161(k) = "0"
                    Next
                    ' Only the first result row is used; any further rows from the join are
                    ' ignored.
                    If objCmd2.HasRows = True AndAlso objCmd2.Read() Then

                        ' Each non-null column is converted to String. The value later goes
                        ' through a >= 0 comparison and Decimal.Parse, so it has to be numeric
                        ' text or the whole call throws.
                        If IsDBNull(objCmd2("t1_J0161")) = False Then t0002_J0161(0) = CType(objCmd2("t1_J0161"), String)
                        If IsDBNull(objCmd2("t2_J0161")) = False Then t0002_J0161(1) = CType(objCmd2("t2_J0161"), String)
                        If IsDBNull(objCmd2("t3_J0161")) = False Then t0002_J0161(2) = CType(objCmd2("t3_J0161"), String)
                        If IsDBNull(objCmd2("t4_J0161")) = False Then t0002_J0161(3) = CType(objCmd2("t4_J0161"), String)
                        If IsDBNull(objCmd2("t5_J0161")) = False Then t0002_J0161(4) = CType(objCmd2("t5_J0161"), String)
                        If IsDBNull(objCmd2("t6_J0161")) = False Then t0002_J0161(5) = CType(objCmd2("t6_J0161"), String)
                        If IsDBNull(objCmd2("t7_J0161")) = False Then t0002_J0161(6) = CType(objCmd2("t7_J0161"), String)
                        If IsDBNull(objCmd2("t8_J0161")) = False Then t0002_J0161(7) = CType(objCmd2("t8_J0161"), String)
                        If IsDBNull(objCmd2("t9_J0161")) = False Then t0002_J0161(8) = CType(objCmd2("t9_J0161"), String)
                        If IsDBNull(objCmd2("t10_J0161")) = False Then t0002_J0161(9) = CType(objCmd2("t10_J0161"), String)
                        If IsDBNull(objCmd2("t11_J0161")) = False Then t0002_J0161(10) = CType(objCmd2("t11_J0161"), String)
                        If IsDBNull(objCmd2("t12_J0161")) = False Then t0002_J0161(11) = CType(objCmd2("t12_J0161"), String)
                        If IsDBNull(objCmd2("t13_J0161")) = False Then t0002_J0161(12) = CType(objCmd2("t13_J0161"), String)
                        If IsDBNull(objCmd2("t14_J0161")) = False Then t0002_J0161(13) = CType(objCmd2("t14_J0161"), String)
                        If IsDBNull(objCmd2("t15_J0161")) = False Then t0002_J0161(14) = CType(objCmd2("t15_J0161"), String)
                    End If

                    ' Cleared again so the JISY08F122Z query does not start with the join text
                    ' built above.
                    strSQL = ""
                    ' This reads a single row from JISY08F122Z for the same year, prefecture and
                    ' insurer. Its nine columns fill fields 101 to 109 in the order listed.
                    strSQL = strSQL & "SELECT t1.J1311 As t1_J1311,t1.J1501 As t1_J1501,t1.J1502 As t1_J1502,t1.J1503 As t1_J1503,t1.J1504 As t1_J1504,t1.J1505 As t1_J1505,t1.J1506 As t1_J1506,t1.J1508 As t1_J1508,t1.J1509 As t1_J1509"
                    strSQL = strSQL & " FROM JISY08F122Z As t1"
                    ' Uses the same year text and the same unquoted TCD and HCD values as the
                    ' join, so both lookups refer to the same outer row.
                    strSQL = strSQL & " WHERE  t1.NENDO='" & JISY_DATE.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & objCmd("tb1_TCD") & " AND t1.HCD=" & objCmd("tb1_HCD")
                    '処理月までの状態を取得する。
                    If objCmd2 IsNot Nothing Then objCmd2.Dispose()
                    ' The join values are already copied into t0002_J0161, so the join reader can
                    ' be disposed on the line above before objCmd2 takes this new result.
                    objCmd2 = dbj.ExecuteSql2(strSQL)

                    ' Only indexes 0 to 8 are filled.
                    Dim t0003_KETUGOU_NYUINGAI(9) As String
                    ' As with the join array, these defaults make a missing row or a null column
                    ' come out as zero in fields 101 to 109.
                    For k As Integer = 0 To 8
                        t0003_KETUGOU_NYUINGAI(k) = "0"
                    Next
                    ' Only the first row is read; if JISY08F122Z holds several rows for this key,
                    ' the rest are ignored.
                    If objCmd2.HasRows = True AndAlso objCmd2.Read() Then
                        ' J1311 goes to index 0 and J1501 to J1509 follow in order, skipping
                        ' J1507, so index 7 holds J1508 and index 8 holds J1509.
                        If IsDBNull(objCmd2("t1_J1311")) = False Then t0003_KETUGOU_NYUINGAI(0) = CType(objCmd2("t1_J1311"), String)
                        If IsDBNull(objCmd2("t1_J1501")) = False Then t0003_KETUGOU_NYUINGAI(1) = CType(objCmd2("t1_J1501"), String)
                        If IsDBNull(objCmd2("t1_J1502")) = False Then t0003_KETUGOU_NYUINGAI(2) = CType(objCmd2("t1_J1502"), String)
                        If IsDBNull(objCmd2("t1_J1503")) = False Then t0003_KETUGOU_NYUINGAI(3) = CType(objCmd2("t1_J1503"), String)
                        If IsDBNull(objCmd2("t1_J1504")) = False Then t0003_KETUGOU_NYUINGAI(4) = CType(objCmd2("t1_J1504"), String)
                        If IsDBNull(objCmd2("t1_J1505")) = False Then t0003_KETUGOU_NYUINGAI(5) = CType(objCmd2("t1_J1505"), String)
                        If IsDBNull(objCmd2("t1_J1506")) = False Then t0003_KETUGOU_NYUINGAI(6) = CType(objCmd2("t1_J1506"), String)
                        If IsDBNull(objCmd2("t1_J1508")) = False Then t0003_KETUGOU_NYUINGAI(7) = CType(objCmd2("t1_J1508"), String)
                        If IsDBNull(objCmd2("t1_J1509")) = False Then t0003_KETUGOU_NYUINGAI(8) = CType(objCmd2("t1_J1509"), String)
                    End If

                    ' An element keeps its start value "0" when its column was null or no row came
                    ' back, and is written as zero.
                    Dim Switch_01 As String = t0002_J0161(0)
                    ' Switch_01 to Switch_15 are plain copies of the join values and are written
                    ' to fields 86 to 100 in order.
                    Dim Switch_02 As String = t0002_J0161(1)
                    Dim Switch_03 As String = t0002_J0161(2)
                    Dim Switch_04 As String = t0002_J0161(3)
                    Dim Switch_05 As String = t0002_J0161(4)
                    Dim Switch_06 As String = t0002_J0161(5)
                    Dim Switch_07 As String = t0002_J0161(6)
                    Dim Switch_08 As String = t0002_J0161(7)
                    Dim Switch_09 As String = t0002_J0161(8)
                    Dim Switch_10 As String = t0002_J0161(9)
                    Dim Switch_11 As String = t0002_J0161(10)
                    Dim Switch_12 As String = t0002_J0161(11)
                    Dim Switch_13 As String = t0002_J0161(12)
                    Dim Switch_14 As String = t0002_J0161(13)
                    Dim Switch_15 As String = t0002_J0161(14)

                    ' Input_01 to Input_09 copy the JISY08F122Z values and are written to fields
                    ' 101 to 109 in order.
                    Dim Input_01 As String = t0003_KETUGOU_NYUINGAI(0)
                    Dim Input_02 As String = t0003_KETUGOU_NYUINGAI(1)
                    Dim Input_03 As String = t0003_KETUGOU_NYUINGAI(2)
                    Dim Input_04 As String = t0003_KETUGOU_NYUINGAI(3)
                    Dim Input_05 As String = t0003_KETUGOU_NYUINGAI(4)
                    Dim Input_06 As String = t0003_KETUGOU_NYUINGAI(5)
                    ' In the record written below, field 0 is the two-digit year of NENDO, field 1
                    ' is the prefecture number padded to two digits and field 2 is the insurer
                    ' number padded to three. For example, TCD 7 and HCD 12 give "07" and "012".
                    ' Field 3 is always "03" and field 4 is today's date as yyMMdd. Field 5 is the
                    ' DIV value that Refer2 returns for 保険者マスタ, passed through Val and written
                    ' with format "0".
                    Dim Input_07 As String = t0003_KETUGOU_NYUINGAI(6)
                    ' Field 6 holds 84 spaces. Field 47 holds the J0001 name, padded with spaces
                    ' until LenB reaches 10 and kept as it is when LenB is already 10 or more.
                    ' Fields 7 to 46, 48 to 76 and 110 to 200 are not assigned here.
                    Dim Input_08 As String = t0003_KETUGOU_NYUINGAI(7)
                    ' Every field from 77 to 109 is 13 characters: a sign character ("0" for zero
                    ' or more, "-" below zero), then the absolute value padded to 12 digits. So 56
                    ' gives "0000000000056" and -1234 gives "-000000001234". Fractions are rounded
                    ' to whole units, and a magnitude above 999999999999 yields more digits. Field
                    ' 83 alone multiplies J0017 by 100000 first, so 0.5 becomes "0000000050000".
                    Dim Input_09 As String = t0003_KETUGOU_NYUINGAI(8)

                    ' OUTCNT and JISYFDW belong to the class, so repeated calls keep appending
                    ' records. The counter is raised before writing, so slot OUTCNT + 1 of the
                    ' caller's starting value is the first one filled.
                    OUTCNT = OUTCNT + 1
                    ' Preserve can only grow the last dimension, so the record number has to be
                    ' the second index. The first index always keeps fields 0 to 200.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    'データ区分
                    JISYFDW(0, OUTCNT) = DateTime.Parse(CStr(objCmd("tb1_NENDO"))).ToString("yy")
                    '都道府県番号
                    JISYFDW(1, OUTCNT) = Val(objCmd("tb1_TCD")).ToString("00")
                    '保険者校名
                    JISYFDW(2, OUTCNT) = Val(objCmd("tb1_HCD")).ToString("000")
                    '表番号
                    JISYFDW(3, OUTCNT) = "03"
                    'データ作成日
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    '編成区分１
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & objCmd("tb1_HCD") & " and TCD=" & objCmd("tb1_TCD"))).ToString("0")
                    '予備（スペース）
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)
                    ''保険者名
                    JISYFDW(47, OUTCNT) = If(LenB(objCmd("tb1_J0001")) < 10, objCmd("tb1_J0001") & New String(" "c, 10 - LenB(objCmd("tb1_J0001"))), objCmd("tb1_J0001"))
                    '1(H31)
                    JISYFDW(77, OUTCNT) = If(objCmd("tb1_J0011") >= 0, "0" + Math.Abs(Decimal.Parse(objCmd("tb1_J0011"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(objCmd("tb1_J0011"))).ToString("000000000000"))
                    '2(H31)
                    JISYFDW(78, OUTCNT) = If(objCmd("tb1_J0012") >= 0, "0" + Math.Abs(Decimal.Parse(objCmd("tb1_J0012"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(objCmd("tb1_J0012"))).ToString("000000000000"))
                    '5(H31)
                    JISYFDW(79, OUTCNT) = If(objCmd("tb1_J0013") >= 0, "0" + Math.Abs(Decimal.Parse(objCmd("tb1_J0013"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(objCmd("tb1_J0013"))).ToString("000000000000"))
                    '6(H31)
                    JISYFDW(80, OUTCNT) = If(objCmd("tb1_J0014") >= 0, "0" + Math.Abs(Decimal.Parse(objCmd("tb1_J0014"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(objCmd("tb1_J0014"))).ToString("000000000000"))
                    '7(H31)
                    JISYFDW(81, OUTCNT) = If(objCmd("tb1_J0015") >= 0, "0" + Math.Abs(Decimal.Parse(objCmd("tb1_J0015"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(objCmd("tb1_J0015"))).ToString("000000000000"))
                    '10(H31)
                    JISYFDW(82, OUTCNT) = If(objCmd("tb1_J0016") >= 0, "0" + Math.Abs(Decimal.Parse(objCmd("tb1_J0016"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(objCmd("tb1_J0016"))).ToString("000000000000"))
                    '11(H31)
                    JISYFDW(83, OUTCNT) = If(objCmd("tb1_J0017") >= 0, "0" + Math.Abs(Decimal.Parse(objCmd("tb1_J0017") * 100000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(objCmd("tb1_J0017") * 100000)).ToString("000000000000"))
                    '12(H31)
                    JISYFDW(84, OUTCNT) = If(objCmd("tb1_J0018") >= 0, "0" + Math.Abs(Decimal.Parse(objCmd("tb1_J0018"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(objCmd("tb1_J0018"))).ToString("000000000000"))
                    '13(H31)
                    JISYFDW(85, OUTCNT) = If(objCmd("tb1_J0019") >= 0, "0" + Math.Abs(Decimal.Parse(objCmd("tb1_J0019"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(objCmd("tb1_J0019"))).ToString("000000000000"))
                    '14(H31)
                    JISYFDW(86, OUTCNT) = If(Switch_01 >= 0, "0" + Math.Abs(Decimal.Parse(Switch_01)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Switch_01)).ToString("000000000000"))
                    '16(H31)
                    JISYFDW(87, OUTCNT) = If(Switch_02 >= 0, "0" + Math.Abs(Decimal.Parse(Switch_02)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Switch_02)).ToString("000000000000"))
                    '17(H31)
                    JISYFDW(88, OUTCNT) = If(Switch_03 >= 0, "0" + Math.Abs(Decimal.Parse(Switch_03)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Switch_03)).ToString("000000000000"))
                    '18(H31)
                    JISYFDW(89, OUTCNT) = If(Switch_04 >= 0, "0" + Math.Abs(Decimal.Parse(Switch_04)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Switch_04)).ToString("000000000000"))
                    '19(H31)
                    JISYFDW(90, OUTCNT) = If(Switch_05 >= 0, "0" + Math.Abs(Decimal.Parse(Switch_05)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Switch_05)).ToString("000000000000"))
                    '8
                    JISYFDW(91, OUTCNT) = If(Switch_06 >= 0, "0" + Math.Abs(Decimal.Parse(Switch_06)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Switch_06)).ToString("000000000000"))
                    '9
                    JISYFDW(92, OUTCNT) = If(Switch_07 >= 0, "0" + Math.Abs(Decimal.Parse(Switch_07)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Switch_07)).ToString("000000000000"))
                    '11
                    JISYFDW(93, OUTCNT) = If(Switch_08 >= 0, "0" + Math.Abs(Decimal.Parse(Switch_08)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Switch_08)).ToString("000000000000"))
                    '12
                    JISYFDW(94, OUTCNT) = If(Switch_09 >= 0, "0" + Math.Abs(Decimal.Parse(Switch_09)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Switch_09)).ToString("000000000000"))
                    '13
                    JISYFDW(95, OUTCNT) = If(Switch_10 >= 0, "0" + Math.Abs(Decimal.Parse(Switch_10)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Switch_10)).ToString("000000000000"))
                    '14
                    JISYFDW(96, OUTCNT) = If(Switch_11 >= 0, "0" + Math.Abs(Decimal.Parse(Switch_11)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Switch_11)).ToString("000000000000"))
                    '15
                    JISYFDW(97, OUTCNT) = If(Switch_12 >= 0, "0" + Math.Abs(Decimal.Parse(Switch_12)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Switch_12)).ToString("000000000000"))
                    '16
                    JISYFDW(98, OUTCNT) = If(Switch_13 >= 0, "0" + Math.Abs(Decimal.Parse(Switch_13)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Switch_13)).ToString("000000000000"))
                    '17
                    JISYFDW(99, OUTCNT) = If(Switch_14 >= 0, "0" + Math.Abs(Decimal.Parse(Switch_14)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Switch_14)).ToString("000000000000"))
                    '18
                    JISYFDW(100, OUTCNT) = If(Switch_15 >= 0, "0" + Math.Abs(Decimal.Parse(Switch_15)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Switch_15)).ToString("000000000000"))
                    '10
                    JISYFDW(101, OUTCNT) = If(Input_01 >= 0, "0" + Math.Abs(Decimal.Parse(Input_01)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Input_01)).ToString("000000000000"))
                    '11
                    JISYFDW(102, OUTCNT) = If(Input_02 >= 0, "0" + Math.Abs(Decimal.Parse(Input_02)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Input_02)).ToString("000000000000"))
                    '12
                    JISYFDW(103, OUTCNT) = If(Input_03 >= 0, "0" + Math.Abs(Decimal.Parse(Input_03)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Input_03)).ToString("000000000000"))
                    '13
                    JISYFDW(104, OUTCNT) = If(Input_04 >= 0, "0" + Math.Abs(Decimal.Parse(Input_04)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Input_04)).ToString("000000000000"))
                    '14
                    JISYFDW(105, OUTCNT) = If(Input_05 >= 0, "0" + Math.Abs(Decimal.Parse(Input_05)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Input_05)).ToString("000000000000"))
                    '15
                    JISYFDW(106, OUTCNT) = If(Input_06 >= 0, "0" + Math.Abs(Decimal.Parse(Input_06)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Input_06)).ToString("000000000000"))
                    '16
                    JISYFDW(107, OUTCNT) = If(Input_07 >= 0, "0" + Math.Abs(Decimal.Parse(Input_07)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Input_07)).ToString("000000000000"))
                    '17
                    JISYFDW(108, OUTCNT) = If(Input_08 >= 0, "0" + Math.Abs(Decimal.Parse(Input_08)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Input_08)).ToString("000000000000"))
                    '18
                    JISYFDW(109, OUTCNT) = If(Input_09 >= 0, "0" + Math.Abs(Decimal.Parse(Input_09)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(Input_09)).ToString("000000000000"))
                Loop

            End If
        Catch ex As Exception
            ' The method name is added to the message and the original exception is kept as the
            ' inner one.
            Throw New Exception("DJOY07011FZ03 " & ex.Message, ex)
        Finally
            ' The inner reader is disposed first. After a normal finish it still holds the last
            ' JISY08F122Z result, and after an early failure it may be Nothing.
            If objCmd2 IsNot Nothing Then objCmd2.Dispose()
            ' The readers are disposed here, on every path.
            If objCmd IsNot Nothing Then
                ' The outer reader is disposed after the inner one, including when the Catch has
                ' rethrown.
                objCmd.Dispose()
            End If
        End Try
        ' Control reaches this line only after the Try and its Finally completed, so True here
        ' means each outer row produced a record.
        DJOY07011FZ03 = True
    End Function

End Class
