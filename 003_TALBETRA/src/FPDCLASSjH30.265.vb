' Walks the shared two-dimensional work array JISYFDW2 and turns each matching B02021 record-01
' row into one JISKT22 row for the given prefecture. Each row's own cells (columns 8 to 46) are
' combined with values fetched through ワーク参照1 and ワーク参照2 from the B02022, B02023 and B02021
' record-03 rows that share its year, TCD and HCD. Each JISKT22 row is written as an
' update-then-insert pair keyed on CHKKEY, so running it again overwrites rather than duplicates.
' JISYFDW2 must be filled before the call, and dbj must be ready to execute SQL.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True only after the whole array has been scanned without an exception; the start and
    ''' end years are compared as text, and the prefecture number is pasted unquoted into the SQL
    ''' and the key.
    ''' </summary>
    Public Function DJIYB02021(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' False stays the result on the early exit below, because the assignment of True sits
        ' after the Try block.
        DJIYB02021 = False
        Try

            Dim wSQL As String
            Dim wrec As Integer
            Dim wCNT As Integer
            ' With no work array there is nothing to write, so the caller gets False instead of an
            ' exception.
            If JISYFDW2 Is Nothing Then
                DJIYB02021 = False
                Exit Function
            End If

            wSQL = ""
            ' Rows run along the second dimension of the array, so GetLength(1) is the row count
            ' and the first index selects the column.
            For wrec = 0 To JISYFDW2.GetLength(1) - 1
                Dim wNENDO As String
                Dim wSHIMEDATE As String
                ' The first row with an empty year cell ends the scan, so any rows stored after a
                ' gap are never processed.
                If JISYFDW2(0, wrec) Is Nothing OrElse JISYFDW2(0, wrec) = "" Then
                    Exit For
                End If
                ' The year cell holds a two-digit offset from 2000; for example "18" gives 18 +
                ' 2000 = 2018, formatted as "2018" and joined with "0101" to make "20180101".
                wSHIMEDATE = (Val(JISYFDW2(0, wrec)) + 2000).ToString("0000") & "0101"
                ' The yyyyMMdd text is split into yyyy/MM/dd for DateTime.Parse, and the Date is
                ' stored back into a String by the default conversion, so wNENDO is date text for
                ' 1 January of that year.
                wNENDO = DateTime.Parse(wSHIMEDATE.Substring(0, 4) & "/" & wSHIMEDATE.Substring(4, 2) & "/" & wSHIMEDATE.Substring(6, 2))
                ' Only form B02021 with record number "01" is written. The year filter compares
                ' strings, so the start and end parameters must use the same text form as wNENDO.
                ' And evaluates every operand even when an earlier one is False.
                If JISYFDW2(7, wrec) = "B02021" And JISYFDW2(3, wrec) = "01" And wNENDO >= g開始年度 And wNENDO <= g終了年度 Then
                    '全国集計
                    Dim w県 As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' The division part of the key and of the DIV column is always zero;
                    ' Integer.Parse("00").ToString("00") puts "00" back into the key.
                    Dim wDIV As String = "00"
                    ' For example, year 2018, prefecture "13" and insurer "001" give
                    ' "20180000001300100". The insurer code goes into the key as three digits, so
                    ' "5" and "005" give the same key.
                    Dim wCHKKEY As String = "" & DateTime.Parse(wNENDO).ToString("yyyy") & "000000" & w県 & Val(JISYFDW2(2, wrec)).ToString("000") & Integer.Parse(wDIV).ToString("00")
                    ' The start month is fixed to 1 May of the record's year, for example
                    ' "2018/05/01". The end month is then derived from it by HIdukeWA with 11 and
                    ' "M".
                    Dim wSTUKI As String = DateTime.Parse(wNENDO).ToString("yyyy") & "/05/01"

                    '2根拠総括表（補助金）
                    If ワーク有(JISYFDW2(2, wrec), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") Then
                        ' Each fetch uses the current row's year, TCD and HCD cells exactly as
                        ' stored, so the related rows must carry identical text. w1 must hold at
                        ' least 54 elements, because indexes up to 53 are read below.
                        Dim w1 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=B02022 AND REC=01 AND NENDO=" & JISYFDW2(0, wrec) & " AND TCD=" & JISYFDW2(1, wrec) & " AND HCD=" & JISYFDW2(2, wrec), wrec + 1)
                        ' w9 is read at indexes 0 to 23, so it needs at least 24 elements. A
                        ' shorter array raises IndexOutOfRangeException, which the Catch block
                        ' wraps and rethrows.
                        Dim w9 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=B02023 AND REC=01 AND NENDO=" & JISYFDW2(0, wrec) & " AND TCD=" & JISYFDW2(1, wrec) & " AND HCD=" & JISYFDW2(2, wrec), wrec + 1)
                        ' Record 03 of the same B02021 form supplies w10, which is read at indexes
                        ' 29 to 48 and so must hold at least 49 elements.
                        Dim w10 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=B02021 AND REC=03 AND NENDO=" & JISYFDW2(0, wrec) & " AND TCD=" & JISYFDW2(1, wrec) & " AND HCD=" & JISYFDW2(2, wrec), wrec + 1)
                        ''更新
                        wSQL = ""
                        ' The UPDATE is tried first; its affected-row result decides below whether
                        ' the INSERT is needed.
                        wSQL &= "UPDATE JISKT22"
                        wSQL &= "   SET "
                        ' NENDO is quoted as text because wNENDO is date text, not a number.
                        wSQL &= "NENDO = '" & wNENDO & "'"
                        wSQL &= ",TUKI = null"
                        ' TCD takes the prefecture parameter, not the row's own TCD cell, so the
                        ' key and the column always show the prefecture the caller asked for.
                        wSQL &= ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' Val then "000" makes the insurer code a three-digit number, so "5" and
                        ' "005" are stored the same way, matching the key.
                        wSQL &= ",HCD = " & Val(JISYFDW2(2, wrec)).ToString("000")
                        wSQL &= ",DIV = 00"
                        wSQL &= ",CHKKEY = '" & wCHKKEY & "'"
                        wSQL &= ",STUKI = '" & wSTUKI & "'"
                        ' The same HIdukeWA call is repeated in the INSERT values, so both paths
                        ' store the same end month.
                        wSQL &= ",ETUKI = '" & HIdukeWA(wSTUKI, 11, "M") & "'"
                        '保険者情報に更新
                        wSQL &= ",J0011 = " & Val(JISYFDW2(8, wrec))
                        wSQL &= ",J0012 = " & Val(JISYFDW2(9, wrec))
                        wSQL &= ",J0013 = " & Val(JISYFDW2(10, wrec))
                        wSQL &= ",J0014 = " & Val(JISYFDW2(11, wrec))
                        wSQL &= ",J0017 = " & Val(JISYFDW2(12, wrec))
                        wSQL &= ",J0021 = " & Val(JISYFDW2(13, wrec))
                        wSQL &= ",J0023 = " & Val(JISYFDW2(14, wrec))
                        wSQL &= ",J0024 = " & Val(JISYFDW2(15, wrec))
                        wSQL &= ",J0027 = " & Val(JISYFDW2(16, wrec))
                        wSQL &= ",J0031 = " & Val(JISYFDW2(17, wrec))
                        wSQL &= ",J0032 = " & Val(JISYFDW2(18, wrec))
                        wSQL &= ",J0033 = " & Val(JISYFDW2(19, wrec))
                        wSQL &= ",J0034 = " & Val(JISYFDW2(20, wrec))
                        wSQL &= ",J0037 = " & Val(JISYFDW2(21, wrec))
                        wSQL &= ",J0041 = " & Val(JISYFDW2(22, wrec))
                        wSQL &= ",J0042 = " & Val(JISYFDW2(23, wrec))
                        wSQL &= ",J0043 = " & Val(JISYFDW2(24, wrec))
                        wSQL &= ",J0044 = " & Val(JISYFDW2(25, wrec))
                        wSQL &= ",J0047 = " & Val(JISYFDW2(26, wrec))
                        wSQL &= ",J0051 = " & Val(JISYFDW2(27, wrec))
                        wSQL &= ",J0052 = " & Val(JISYFDW2(28, wrec))
                        wSQL &= ",J0053 = " & Val(JISYFDW2(29, wrec))
                        wSQL &= ",J0054 = " & Val(JISYFDW2(30, wrec))
                        wSQL &= ",J0057 = " & Val(JISYFDW2(31, wrec))
                        wSQL &= ",J0071 = " & Val(JISYFDW2(32, wrec))
                        wSQL &= ",J0072 = " & Val(JISYFDW2(33, wrec))
                        wSQL &= ",J0073 = " & Val(JISYFDW2(34, wrec))
                        wSQL &= ",J0074 = " & Val(JISYFDW2(35, wrec))
                        wSQL &= ",J0077 = " & Val(JISYFDW2(36, wrec))
                        wSQL &= ",J0081 = " & Val(JISYFDW2(37, wrec))
                        wSQL &= ",J0082 = " & Val(JISYFDW2(38, wrec))
                        wSQL &= ",J0083 = " & Val(JISYFDW2(39, wrec))
                        wSQL &= ",J0084 = " & Val(JISYFDW2(40, wrec))
                        wSQL &= ",J0087 = " & Val(JISYFDW2(41, wrec))
                        wSQL &= ",J0301 = " & Val(JISYFDW2(42, wrec))
                        wSQL &= ",J0302 = " & Val(JISYFDW2(43, wrec))
                        wSQL &= ",J0303 = " & Val(JISYFDW2(44, wrec))
                        wSQL &= ",J0304 = " & Val(JISYFDW2(45, wrec))
                        wSQL &= ",J0307 = " & Val(JISYFDW2(46, wrec))
                        '看護職員
                        wSQL &= ",J0091 = " & Val(w1(0))
                        wSQL &= ",J0092 = " & Val(w1(1))
                        wSQL &= ",J0094 = " & Val(w1(2))
                        wSQL &= ",J0095 = " & Val(w1(3))
                        wSQL &= ",J0096 = " & Val(w1(4))
                        wSQL &= ",J0098 = " & Val(w1(5))
                        wSQL &= ",J0111 = " & Val(w1(6))
                        wSQL &= ",J0112 = " & Val(w1(7))
                        wSQL &= ",J0114 = " & Val(w1(8))
                        wSQL &= ",J0115 = " & Val(w1(9))
                        wSQL &= ",J0116 = " & Val(w1(10))
                        wSQL &= ",J0118 = " & Val(w1(11))
                        ' w1 indexes 48 to 53 feed the J406x and J407x columns in order.
                        wSQL &= ",J4061 = " & Val(w1(48))
                        wSQL &= ",J4062 = " & Val(w1(49))
                        wSQL &= ",J4063 = " & Val(w1(50))
                        wSQL &= ",J4071 = " & Val(w1(51))
                        wSQL &= ",J4072 = " & Val(w1(52))
                        wSQL &= ",J4073 = " & Val(w1(53))
                        ' These two single values come from B02022 record 02, not record 01;
                        ' DATA13 goes to J4161 and DATA14 to J4171. Each one repeats its own
                        ' lookup, and the INSERT path fetches them again.
                        wSQL &= ",J4161 = " & Val(ワーク参照2("JISYFDW2", "DATA13", "様式=B02022 AND REC=02 AND NENDO=" & JISYFDW2(0, wrec) & " AND TCD=" & JISYFDW2(1, wrec) & " AND HCD=" & JISYFDW2(2, wrec), 1))
                        wSQL &= ",J4171 = " & Val(ワーク参照2("JISYFDW2", "DATA14", "様式=B02022 AND REC=02 AND NENDO=" & JISYFDW2(0, wrec) & " AND TCD=" & JISYFDW2(1, wrec) & " AND HCD=" & JISYFDW2(2, wrec), 1))
                        '事業所数（人員）
                        wSQL &= ",J0181 = " & Val(w9(0))
                        wSQL &= ",J0182 = " & Val(w9(1))
                        wSQL &= ",J0183 = " & Val(w9(2))
                        wSQL &= ",J0191 = " & Val(w9(3))
                        wSQL &= ",J0192 = " & Val(w9(4))
                        wSQL &= ",J0193 = " & Val(w9(5))
                        wSQL &= ",J0201 = " & Val(w9(6))
                        wSQL &= ",J0202 = " & Val(w9(7))
                        wSQL &= ",J0203 = " & Val(w9(8))
                        wSQL &= ",J0211 = " & Val(w9(9))
                        wSQL &= ",J0212 = " & Val(w9(10))
                        wSQL &= ",J0213 = " & Val(w9(11))
                        wSQL &= ",J0221 = " & Val(w9(12))
                        wSQL &= ",J0222 = " & Val(w9(13))
                        wSQL &= ",J0223 = " & Val(w9(14))
                        wSQL &= ",J0231 = " & Val(w9(15))
                        wSQL &= ",J0232 = " & Val(w9(16))
                        wSQL &= ",J0233 = " & Val(w9(17))
                        wSQL &= ",J0241 = " & Val(w9(18))
                        wSQL &= ",J0242 = " & Val(w9(19))
                        wSQL &= ",J0243 = " & Val(w9(20))
                        wSQL &= ",J0251 = " & Val(w9(21))
                        wSQL &= ",J0252 = " & Val(w9(22))
                        wSQL &= ",J0253 = " & Val(w9(23))
                        '国保診療（国保分）
                        wSQL &= ",J1261 = " & Val(w10(29))
                        wSQL &= ",J1262 = " & Val(w10(30))
                        wSQL &= ",J1263 = " & Val(w10(31))
                        wSQL &= ",J1264 = " & Val(w10(32))
                        wSQL &= ",J1267 = " & Val(w10(33))
                        wSQL &= ",J1271 = " & Val(w10(34))
                        wSQL &= ",J1272 = " & Val(w10(35))
                        wSQL &= ",J1273 = " & Val(w10(36))
                        wSQL &= ",J1274 = " & Val(w10(37))
                        wSQL &= ",J1277 = " & Val(w10(38))
                        wSQL &= ",J1281 = " & Val(w10(39))
                        wSQL &= ",J1282 = " & Val(w10(40))
                        wSQL &= ",J1283 = " & Val(w10(41))
                        wSQL &= ",J1284 = " & Val(w10(42))
                        wSQL &= ",J1287 = " & Val(w10(43))
                        wSQL &= ",J1291 = " & Val(w10(44))
                        wSQL &= ",J1292 = " & Val(w10(45))
                        wSQL &= ",J1293 = " & Val(w10(46))
                        wSQL &= ",J1294 = " & Val(w10(47))
                        wSQL &= ",J1297 = " & Val(w10(48))
                        '削除フラグ
                        wSQL &= ",SEL = 0"
                        ' Today's date is inserted as quoted text through the default
                        ' Date-to-String conversion, so its format follows the current culture.
                        wSQL &= ",CDATE = '" & Date.Today & "'"
                        wSQL &= " WHERE "
                        ' CHKKEY alone picks the target row. Year, prefecture, insurer code and
                        ' the 00 division are all folded into it, so at most one target per
                        ' combination is expected.
                        wSQL &= "CHKKEY = '" & wCHKKEY & "'"
                        ' When ExecuteSql5 reports zero or fewer rows affected, no row with this
                        ' key exists yet, so a fresh row is inserted instead.
                        If dbj.ExecuteSql5(wSQL) <= 0 Then
                            '新規追加
                            wSQL = ""
                            ' The column list and the values list below must stay in the same
                            ' order and length, 113 entries each; adding a column to one without
                            ' the other shifts every later value into the wrong column.
                            wSQL &= "Insert Into JISKT22"
                            wSQL &= "  ("
                            ' The first eight columns mirror the key fields set in the UPDATE;
                            ' TUKI is null here too.
                            wSQL &= "NENDO"
                            wSQL &= ",TUKI"
                            wSQL &= ",TCD"          '都道府県番号
                            wSQL &= ",HCD"          '保険者番号
                            wSQL &= ",DIV"          '区分@00
                            wSQL &= ",CHKKEY"       '検診キー
                            wSQL &= ",STUKI"        '開始月（YYYY/MM/DD）
                            wSQL &= ",ETUKI"        '終了月（YYYY/MM/DD）
                            '保険者情報
                            wSQL &= ",J0011"
                            wSQL &= ",J0012"
                            wSQL &= ",J0013"
                            wSQL &= ",J0014"
                            wSQL &= ",J0017"
                            wSQL &= ",J0021"
                            wSQL &= ",J0023"
                            wSQL &= ",J0024"
                            wSQL &= ",J0027"
                            wSQL &= ",J0031"
                            wSQL &= ",J0032"
                            wSQL &= ",J0033"
                            wSQL &= ",J0034"
                            wSQL &= ",J0037"
                            wSQL &= ",J0041"
                            wSQL &= ",J0042"
                            wSQL &= ",J0043"
                            wSQL &= ",J0044"
                            wSQL &= ",J0047"
                            wSQL &= ",J0051"
                            wSQL &= ",J0052"
                            wSQL &= ",J0053"
                            wSQL &= ",J0054"
                            wSQL &= ",J0057"
                            wSQL &= ",J0071"
                            wSQL &= ",J0072"
                            wSQL &= ",J0073"
                            wSQL &= ",J0074"
                            wSQL &= ",J0077"
                            wSQL &= ",J0081"
                            wSQL &= ",J0082"
                            wSQL &= ",J0083"
                            wSQL &= ",J0084"
                            wSQL &= ",J0087"
                            wSQL &= ",J0301"
                            wSQL &= ",J0302"
                            wSQL &= ",J0303"
                            wSQL &= ",J0304"
                            wSQL &= ",J0307"
                            '看護職員
                            wSQL &= ",J0091"
                            wSQL &= ",J0092"
                            wSQL &= ",J0094"
                            wSQL &= ",J0095"
                            wSQL &= ",J0096"
                            wSQL &= ",J0098"
                            wSQL &= ",J0111"
                            wSQL &= ",J0112"
                            wSQL &= ",J0114"
                            wSQL &= ",J0115"
                            wSQL &= ",J0116"
                            wSQL &= ",J0118"
                            wSQL &= ",J4061"
                            wSQL &= ",J4062"
                            wSQL &= ",J4063"
                            wSQL &= ",J4071"
                            wSQL &= ",J4072"
                            wSQL &= ",J4073"
                            ' J4161 and J4171 are the two record-02 values, which appear in this
                            ' slot of the values list as well.
                            wSQL &= ",J4161"
                            wSQL &= ",J4171"
                            '事業所数（人員）
                            wSQL &= ",J0181"
                            wSQL &= ",J0182"
                            wSQL &= ",J0183"
                            wSQL &= ",J0191"
                            wSQL &= ",J0192"
                            wSQL &= ",J0193"
                            wSQL &= ",J0201"
                            wSQL &= ",J0202"
                            wSQL &= ",J0203"
                            wSQL &= ",J0211"
                            wSQL &= ",J0212"
                            wSQL &= ",J0213"
                            wSQL &= ",J0221"
                            wSQL &= ",J0222"
                            wSQL &= ",J0223"
                            wSQL &= ",J0231"
                            wSQL &= ",J0232"
                            wSQL &= ",J0233"
                            wSQL &= ",J0241"
                            wSQL &= ",J0242"
                            wSQL &= ",J0243"
                            wSQL &= ",J0251"
                            wSQL &= ",J0252"
                            wSQL &= ",J0253"
                            '国保診療（国保分）
                            wSQL &= ",J1261"
                            wSQL &= ",J1262"
                            wSQL &= ",J1263"
                            wSQL &= ",J1264"
                            wSQL &= ",J1267"
                            wSQL &= ",J1271"
                            wSQL &= ",J1272"
                            wSQL &= ",J1273"
                            wSQL &= ",J1274"
                            wSQL &= ",J1277"
                            wSQL &= ",J1281"
                            wSQL &= ",J1282"
                            wSQL &= ",J1283"
                            wSQL &= ",J1284"
                            wSQL &= ",J1287"
                            wSQL &= ",J1291"
                            wSQL &= ",J1292"
                            wSQL &= ",J1293"
                            wSQL &= ",J1294"
                            wSQL &= ",J1297"
                            wSQL &= ",SEL"      '削除フラグ
                            wSQL &= ",CDATE"      '日付
                            ' The values list follows, in the same order as the column names
                            ' above.
                            wSQL &= ") Values  ("
                            ' The values repeat the UPDATE expressions, so a change to how a field
                            ' is computed must be made in both statements.
                            wSQL &= " '" & wNENDO & "'"
                            wSQL &= ", null"
                            ' The prefecture parameter is again inserted unquoted, like in the
                            ' UPDATE.
                            wSQL &= "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            wSQL &= "," & Val(JISYFDW2(2, wrec)).ToString("000")
                            wSQL &= "," & "00"
                            wSQL &= ",'" & wCHKKEY & "'"
                            wSQL &= ", '" & wSTUKI & "'"
                            wSQL &= ", '" & HIdukeWA(wSTUKI, 11, "M") & "'"
                            '保険者情報
                            wSQL &= "," & Val(JISYFDW2(8, wrec))
                            wSQL &= "," & Val(JISYFDW2(9, wrec))
                            wSQL &= "," & Val(JISYFDW2(10, wrec))
                            wSQL &= "," & Val(JISYFDW2(11, wrec))
                            wSQL &= "," & Val(JISYFDW2(12, wrec))
                            wSQL &= "," & Val(JISYFDW2(13, wrec))
                            wSQL &= "," & Val(JISYFDW2(14, wrec))
                            wSQL &= "," & Val(JISYFDW2(15, wrec))
                            wSQL &= "," & Val(JISYFDW2(16, wrec))
                            wSQL &= "," & Val(JISYFDW2(17, wrec))
                            wSQL &= "," & Val(JISYFDW2(18, wrec))
                            wSQL &= "," & Val(JISYFDW2(19, wrec))
                            wSQL &= "," & Val(JISYFDW2(20, wrec))
                            wSQL &= "," & Val(JISYFDW2(21, wrec))
                            wSQL &= "," & Val(JISYFDW2(22, wrec))
                            wSQL &= "," & Val(JISYFDW2(23, wrec))
                            wSQL &= "," & Val(JISYFDW2(24, wrec))
                            wSQL &= "," & Val(JISYFDW2(25, wrec))
                            wSQL &= "," & Val(JISYFDW2(26, wrec))
                            wSQL &= "," & Val(JISYFDW2(27, wrec))
                            wSQL &= "," & Val(JISYFDW2(28, wrec))
                            wSQL &= "," & Val(JISYFDW2(29, wrec))
                            wSQL &= "," & Val(JISYFDW2(30, wrec))
                            wSQL &= "," & Val(JISYFDW2(31, wrec))
                            wSQL &= "," & Val(JISYFDW2(32, wrec))
                            wSQL &= "," & Val(JISYFDW2(33, wrec))
                            wSQL &= "," & Val(JISYFDW2(34, wrec))
                            wSQL &= "," & Val(JISYFDW2(35, wrec))
                            wSQL &= "," & Val(JISYFDW2(36, wrec))
                            wSQL &= "," & Val(JISYFDW2(37, wrec))
                            wSQL &= "," & Val(JISYFDW2(38, wrec))
                            wSQL &= "," & Val(JISYFDW2(39, wrec))
                            wSQL &= "," & Val(JISYFDW2(40, wrec))
                            wSQL &= "," & Val(JISYFDW2(41, wrec))
                            wSQL &= "," & Val(JISYFDW2(42, wrec))
                            wSQL &= "," & Val(JISYFDW2(43, wrec))
                            wSQL &= "," & Val(JISYFDW2(44, wrec))
                            wSQL &= "," & Val(JISYFDW2(45, wrec))
                            wSQL &= "," & Val(JISYFDW2(46, wrec))
                            '看護職員
                            wSQL &= "," & Val(w1(0))
                            wSQL &= "," & Val(w1(1))
                            wSQL &= "," & Val(w1(2))
                            wSQL &= "," & Val(w1(3))
                            wSQL &= "," & Val(w1(4))
                            wSQL &= "," & Val(w1(5))
                            wSQL &= "," & Val(w1(6))
                            wSQL &= "," & Val(w1(7))
                            wSQL &= "," & Val(w1(8))
                            wSQL &= "," & Val(w1(9))
                            wSQL &= "," & Val(w1(10))
                            wSQL &= "," & Val(w1(11))
                            wSQL &= "," & Val(w1(48))
                            wSQL &= "," & Val(w1(49))
                            wSQL &= "," & Val(w1(50))
                            wSQL &= "," & Val(w1(51))
                            wSQL &= "," & Val(w1(52))
                            wSQL &= "," & Val(w1(53))
                            ' The two record-02 lookups are repeated rather than reused from the
                            ' UPDATE string, so both hit the work data again.
                            wSQL &= "," & Val(ワーク参照2("JISYFDW2", "DATA13", "様式=B02022 AND REC=02 AND NENDO=" & JISYFDW2(0, wrec) & " AND TCD=" & JISYFDW2(1, wrec) & " AND HCD=" & JISYFDW2(2, wrec), 1))
                            wSQL &= "," & Val(ワーク参照2("JISYFDW2", "DATA14", "様式=B02022 AND REC=02 AND NENDO=" & JISYFDW2(0, wrec) & " AND TCD=" & JISYFDW2(1, wrec) & " AND HCD=" & JISYFDW2(2, wrec), 1))
                            '事業所数（人員）
                            wSQL &= "," & Val(w9(0))
                            wSQL &= "," & Val(w9(1))
                            wSQL &= "," & Val(w9(2))
                            wSQL &= "," & Val(w9(3))
                            wSQL &= "," & Val(w9(4))
                            wSQL &= "," & Val(w9(5))
                            wSQL &= "," & Val(w9(6))
                            wSQL &= "," & Val(w9(7))
                            wSQL &= "," & Val(w9(8))
                            wSQL &= "," & Val(w9(9))
                            wSQL &= "," & Val(w9(10))
                            wSQL &= "," & Val(w9(11))
                            wSQL &= "," & Val(w9(12))
                            wSQL &= "," & Val(w9(13))
                            wSQL &= "," & Val(w9(14))
                            wSQL &= "," & Val(w9(15))
                            wSQL &= "," & Val(w9(16))
                            wSQL &= "," & Val(w9(17))
                            wSQL &= "," & Val(w9(18))
                            wSQL &= "," & Val(w9(19))
                            wSQL &= "," & Val(w9(20))
                            wSQL &= "," & Val(w9(21))
                            wSQL &= "," & Val(w9(22))
                            wSQL &= "," & Val(w9(23))
                            '国保診療（国保分）
                            wSQL &= "," & Val(w10(29))
                            wSQL &= "," & Val(w10(30))
                            wSQL &= "," & Val(w10(31))
                            wSQL &= "," & Val(w10(32))
                            wSQL &= "," & Val(w10(33))
                            wSQL &= "," & Val(w10(34))
                            wSQL &= "," & Val(w10(35))
                            wSQL &= "," & Val(w10(36))
                            wSQL &= "," & Val(w10(37))
                            wSQL &= "," & Val(w10(38))
                            wSQL &= "," & Val(w10(39))
                            wSQL &= "," & Val(w10(40))
                            wSQL &= "," & Val(w10(41))
                            wSQL &= "," & Val(w10(42))
                            wSQL &= "," & Val(w10(43))
                            wSQL &= "," & Val(w10(44))
                            wSQL &= "," & Val(w10(45))
                            wSQL &= "," & Val(w10(46))
                            wSQL &= "," & Val(w10(47))
                            wSQL &= "," & Val(w10(48))
                            ' SEL 0, the same value the UPDATE writes.
                            wSQL &= "," & "0"
                            wSQL &= ", '" & Date.Today & "'"
                            wSQL &= ")"
                            ' The insert's affected-row count is kept in wCNT and does not change
                            ' the result.
                            wCNT = dbj.ExecuteSql5(wSQL)
                        End If
                    End If
                End If
            Next wrec

        Catch ex As Exception
            ' Every failure, including bad indexes, date parsing and SQL errors, is rethrown with
            ' the method name prefixed and the original as the inner exception, so callers see an
            ' exception rather than False.
            Throw New Exception("DJIYB02021 " & ex.Message, ex)
        End Try
        ' Reached only when the loop ended normally, either through the empty-year break or after
        ' the last row.
        DJIYB02021 = True
    End Function

End Class
