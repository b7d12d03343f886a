' Checks one monthly report form by comparing each total against the sum of its breakdown, and
' records the result for every matching insurer. The ODBC import supplies the reader type that
' GF0CHK511 uses to walk one joined row per insurer. For each row the method appends one column to
' the shared two-dimensional GETUERRW array and advances the shared OUTCNT counter. Slots 6–64 of
' that column hold check codes. The slots 84, 168 and 252 further on hold, for each check, the
' base amount, the computed comparison amount and a ○/× verdict. The fields gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
' and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ must be set before the call, because they are spliced into the query.
Imports System.Data.Odbc

Partial Public Class ClsCheck
#Region "事業月報Ｆ表（１）チェック"
    '''-------------------------------------------------------------------------------
    '''<summary>
    '''事業月報Ｆ表（１）の各金額と内訳の計の一致をチェックする
    '''</summary>
    '''<param name="g選択">0:指定保険者 1:選択された保険者</param>
    Public Function GF0CHK511(ByVal g選択 As Integer) As Boolean
        ' Declared outside the Try so that the Finally block can still see the reader and dispose
        ' it when a failure happens partway through.
        Dim odr As OdbcDataReader = Nothing
        Dim sqlString As String = ""

        ' Every column is aliased with its table prefix, such as tb1_G0F002. The five tables share
        ' column names like TCD and HCD, and the loop reads each value only by these aliases.
        ' Renaming an alias here means renaming every odr(...) lookup that uses it.
        sqlString = "SELECT "
        ' These four key columns fill slots 0–3 of each output column. The month is read again
        ' later to decide whether the last two checks get a code.
        sqlString += " tb1.NENDO As tb1_NENDO"                  '年度
        sqlString += ", tb1.TUKI As tb1_TUKI"                   '対象年月
        sqlString += ", tb1.TCD As tb1_TCD"                     '都道府県番号
        sqlString += ", tb1.HCD As tb1_HCD"                     '保険者番号
        '------------------------------------------------------------------
        'EGFC268
        sqlString += ", tb1.G0F002 As tb1_G0F002"        '　①総額表１表３行１列
        sqlString += ", tb1.G0F003 As tb1_G0F003"        '　①総額表１表３行２列
        sqlString += ", tb1.G0F004 As tb1_G0F004"        '　①総額表１表３行３列
        sqlString += ", tb1.G0F006 As tb1_G0F006"        '　①総額表１表３行５列
        'EGFC269
        sqlString += ", tb1.G0F008 As tb1_G0F008"        '　①総額表１表５行１列
        sqlString += ", tb1.G0F009 As tb1_G0F009"        '　①総額表１表５行２列
        sqlString += ", tb1.G0F010 As tb1_G0F010"        '　①総額表１表５行３列
        sqlString += ", tb1.G0F012 As tb1_G0F012"        '　①総額表１表５行５列
        'EGFC270
        sqlString += ", tb1.G0F014 As tb1_G0F014"        '　①総額表１表６行１列
        sqlString += ", tb1.G0F015 As tb1_G0F015"        '　①総額表１表６行２列
        sqlString += ", tb1.G0F016 As tb1_G0F016"        '　①総額表１表６行３列
        sqlString += ", tb1.G0F018 As tb1_G0F018"        '　①総額表１表６行５列
        'EGFC271
        sqlString += ", tb1.G0F020 As tb1_G0F020"        '　①総額表１表７行１列
        sqlString += ", tb1.G0F021 As tb1_G0F021"        '　①総額表１表７行２列
        sqlString += ", tb1.G0F022 As tb1_G0F022"        '　①総額表１表７行３列
        sqlString += ", tb1.G0F024 As tb1_G0F024"        '　①総額表１表７行５列
        'EGFC272
        sqlString += ", tb1.G0F026 As tb1_G0F026"        '　①総額表１表８行１列
        sqlString += ", tb1.G0F027 As tb1_G0F027"        '　①総額表１表８行２列
        sqlString += ", tb1.G0F028 As tb1_G0F028"        '　①総額表１表８行３列
        sqlString += ", tb1.G0F030 As tb1_G0F030"        '　①総額表１表８行５列
        'EGFC273
        sqlString += ", tb1.G0F019 As tb1_G0F019"        '　①総額表１表９行１列
        sqlString += ", tb1.G0F007 As tb1_G0F007"        '　①総額表１表９行２列
        sqlString += ", tb1.G0F013 As tb1_G0F013"        '　①総額表１表９行３列
        'EGFC278
        sqlString += ", tb1.G0F115 As tb1_G0F115"        '　①総額表１（１）表１８行１列
        sqlString += ", tb1.G0F116 As tb1_G0F116"        '　①総額表１（１）表１８行２列
        sqlString += ", tb1.G0F117 As tb1_G0F117"        '　①総額表１（１）表１８行３列
        sqlString += ", tb1.G0F119 As tb1_G0F119"        '　①総額表１（１）表１８行５列
        'EGFC012
        sqlString += ", tb1.G0F025 As tb1_G0F025"        '　①総額表１（１）表２３行１列
        ' G0F001 is a part of the EGFC012 sum and also the base amount of EGFC177.
        sqlString += ", tb1.G0F001 As tb1_G0F001"
        sqlString += ", tb1.G0F109 As tb1_G0F109"
        sqlString += ", tb1.G0F114 As tb1_G0F114"
        'EGFC014・EGFC015・EGFC017
        sqlString += ", tb1.G0F110 As tb1_G0F110"
        sqlString += ", tb1.G0F111 As tb1_G0F111"
        sqlString += ", tb1.G0F113 As tb1_G0F113"
        '------------------------------------------------------------------
        '請求 地域生活支援事業給付費等
        'EGFC279
        sqlString += ", tb1.G0F212 As tb1_G0F212"        '①総額表１表７８行１列
        sqlString += ", tb1.G0F213 As tb1_G0F213"        '①総額表１表７８行２列
        sqlString += ", tb1.G0F214 As tb1_G0F214"        '①総額表１表７８行３列
        sqlString += ", tb1.G0F216 As tb1_G0F216"        '①総額表１表７８行５列
        'EGFC177
        sqlString += ", tb1.G0F070 As tb1_G0F070"        '①総額表１表７行１列
        sqlString += ", tb1.G0F088 As tb1_G0F088"        '①総額表１表１５行１列
        'EGFC178
        sqlString += ", tb1.G0F082 As tb1_G0F082"        '①総額表１表４行１列
        sqlString += ", tb1.G0F102 As tb1_G0F102"        '①総額表１表９４行１列
        'EGFC188
        sqlString += ", tb1.G0F211 As tb1_G0F211"        '①総額表１表７７行１列
        sqlString += ", tb1.G0F120 As tb1_G0F120"        '①総額表１表５０行１列
        sqlString += ", tb1.G0F123 As tb1_G0F123"        '①総額表１表５３行１列
        'EGFC189
        sqlString += ", tb1.G0F122 As tb1_G0F122"        '①総額表１表５２行１列
        sqlString += ", tb1.G0F125 As tb1_G0F125"        '①総額表１表５５行１列
        'EGFC285
        sqlString += ", tb1.G0F036 As tb1_G0F036"        '①総額表１表３７行５列
        sqlString += ", tb1.G0F031 As tb1_G0F031"        '①総額表１表２７行一列
        sqlString += ", tb1.G0F032 As tb1_G0F032"        '①総額表１表２８行一列
        sqlString += ", tb1.G0F033 As tb1_G0F033"        '①総額表１表２８－２行一列
        sqlString += ", tb1.G0F034 As tb1_G0F034"        '①総額表１表２９行一列
        sqlString += ", tb1.G0F035 As tb1_G0F035"        '①総額表１表３０行一列
        'EGFC286
        sqlString += ", tb1.G0F048 As tb1_G0F048"
        sqlString += ", tb1.G0F043 As tb1_G0F043"        '①総額表１表４３行一列
        sqlString += ", tb1.G0F044 As tb1_G0F044"        '①総額表１表４４行一列
        sqlString += ", tb1.G0F045 As tb1_G0F045"        '①総額表１表４５行一列
        sqlString += ", tb1.G0F046 As tb1_G0F046"        '①総額表１表４６行一列
        sqlString += ", tb1.G0F047 As tb1_G0F047"        '①総額表１表４７行一列
        'EGFC295
        sqlString += ", tb1.G0F177 As tb1_G0F177"        '①総額表１表１４３行一列 G0F177
        sqlString += ", tb1.G0F178 As tb1_G0F178"        '①総額表１表１４５行一列 G0F178
        sqlString += ", tb1.G0F179 As tb1_G0F179"        '①総額表１表１５１行一列 G0F179
        sqlString += ", tb1.G0F182 As tb1_G0F182"        '①総額表１表１５２行一列 G0F182
        '------------------------------------------------------------------
        sqlString += ", tb2.G0F218 As tb2_G0F218"        '①総額表２表７行１列
        sqlString += ", tb2.G0F219 As tb2_G0F219"        '①総額表２表７行２列
        sqlString += ", tb2.G0F220 As tb2_G0F220"        '①総額表２表７行３列
        sqlString += ", tb2.G0F221 As tb2_G0F221"        '①総額表２表７行４列
        sqlString += ", tb2.G0F222 As tb2_G0F222"        '①総額表２表７行５列
        sqlString += ", tb2.G0F224 As tb2_G0F224"
        sqlString += ", tb2.G0F225 As tb2_G0F225"
        sqlString += ", tb2.G0F226 As tb2_G0F226"
        sqlString += ", tb2.G0F227 As tb2_G0F227"
        sqlString += ", tb2.G0F228 As tb2_G0F228"
        sqlString += ", tb2.G0F217 As tb2_G0F217"
        sqlString += ", tb2.G0F475 As tb2_G0F475"
        sqlString += ", tb2.G0F491 As tb2_G0F491"
        sqlString += ", tb2.G0F223 As tb2_G0F223"
        sqlString += ", tb2.G0F473 As tb2_G0F473"
        sqlString += ", tb2.G0F489 As tb2_G0F489"
        ' The tb3 columns serve the uncoded checks in slots 27–30 and 46–47, in the same pattern
        ' as tb2: two four-part sums and several one-to-one comparisons.
        sqlString += ", tb3.G0F272 As tb3_G0F272"
        sqlString += ", tb3.G0F273 As tb3_G0F273"
        sqlString += ", tb3.G0F274 As tb3_G0F274"
        sqlString += ", tb3.G0F275 As tb3_G0F275"
        sqlString += ", tb3.G0F276 As tb3_G0F276"
        sqlString += ", tb3.G0F278 As tb3_G0F278"
        sqlString += ", tb3.G0F279 As tb3_G0F279"
        sqlString += ", tb3.G0F280 As tb3_G0F280"
        sqlString += ", tb3.G0F281 As tb3_G0F281"
        sqlString += ", tb3.G0F282 As tb3_G0F282"
        sqlString += ", tb3.G0F271 As tb3_G0F271"
        sqlString += ", tb3.G0F499 As tb3_G0F499"
        sqlString += ", tb3.G0F515 As tb3_G0F515"
        sqlString += ", tb3.G0F277 As tb3_G0F277"
        sqlString += ", tb3.G0F497 As tb3_G0F497"
        sqlString += ", tb3.G0F513 As tb3_G0F513"
        '------------------------------------------------------------------
        'EGFC280
        sqlString += ", tb4.G0F326 As tb4_G0F326"        '①総額表４（１）表３４行一列
        sqlString += ", tb4.G0F327 As tb4_G0F327"
        sqlString += ", tb4.G0F328 As tb4_G0F328"
        sqlString += ", tb4.G0F330 As tb4_G0F330"
        'EGFC281
        sqlString += ", tb4.G0F332 As tb4_G0F332"        '①総額表４（１）表３６行一列
        sqlString += ", tb4.G0F333 As tb4_G0F333"        '①総額表４（１）表３６行２列
        sqlString += ", tb4.G0F334 As tb4_G0F334"        '①総額表４（１）表３６行３列
        sqlString += ", tb4.G0F336 As tb4_G0F336"
        'EGFC128
        sqlString += ", tb4.G0F372 As tb4_G0F372"        '①総額表４（１）表３８行一列
        sqlString += ", tb4.G0F325 As tb4_G0F325"        '①総額表４（１）表３３行一列
        sqlString += ", tb4.G0F337 As tb4_G0F337"        '①総額表４（１）表３４行二列
        sqlString += ", tb4.G0F354 As tb4_G0F354"        '①総額表４（１）表３５行二列
        sqlString += ", tb4.G0F366 As tb4_G0F366"        '①総額表４（１）表３６行二列
        'EGFC129
        sqlString += ", tb4.G0F373 As tb4_G0F373"        '①総額表４（１）表３９行一列
        sqlString += ", tb4.G0F355 As tb4_G0F355"
        sqlString += ", tb4.G0F367 As tb4_G0F367"
        'EGFC130
        sqlString += ", tb4.G0F374 As tb4_G0F374"        '①総額表４（１）表４０行一列
        sqlString += ", tb4.G0F338 As tb4_G0F338"
        sqlString += ", tb4.G0F356 As tb4_G0F356"
        sqlString += ", tb4.G0F368 As tb4_G0F368"
        'EGFC131
        sqlString += ", tb4.G0F375 As tb4_G0F375"
        sqlString += ", tb4.G0F339 As tb4_G0F339"
        sqlString += ", tb4.G0F357 As tb4_G0F357"
        sqlString += ", tb4.G0F369 As tb4_G0F369"
        'EGFC133
        sqlString += ", tb4.G0F377 As tb4_G0F377"        '①総額表４（１）表４２行一列
        sqlString += ", tb4.G0F341 As tb4_G0F341"
        sqlString += ", tb4.G0F359 As tb4_G0F359"
        sqlString += ", tb4.G0F371 As tb4_G0F371"
        'EGFC135・EGFC136
        sqlString += ", tb4.G0F523 As tb4_G0F523"        '①総額表４（２）表２行一列
        sqlString += ", tb4.G0F539 As tb4_G0F539"        '①総額表４（２）表１行一列
        'EGFC194・EGFC195
        sqlString += ", tb4.G0F331 As tb4_G0F331"
        sqlString += ", tb4.G0F521 As tb4_G0F521"
        sqlString += ", tb4.G0F537 As tb4_G0F537"
        'EGFC287
        sqlString += ", tb4.G0F455 As tb4_G0F455"
        sqlString += ", tb4.G0F450 As tb4_G0F450"        '①総額表４（２）表４１行一列
        sqlString += ", tb4.G0F451 As tb4_G0F451"        '①総額表４（２）表４２行一列
        sqlString += ", tb4.G0F452 As tb4_G0F452"        '①総額表４（２）表４３行一列
        sqlString += ", tb4.G0F453 As tb4_G0F453"        '①総額表４（２）表４４行一列
        sqlString += ", tb4.G0F454 As tb4_G0F454"        '①総額表４（２）表４５行一列
        ' G0F566 and G0F567 come from tb4 and are the last two of the seven parts summed for
        ' EGFC287. G0F568 and G0F569 play the same role for EGFC288.
        sqlString += ", tb4.G0F566 As tb4_G0F566"        '②総額表４（５）表 ７行一列
        sqlString += ", tb4.G0F567 As tb4_G0F567"
        'EGFC288
        sqlString += ", tb4.G0F467 As tb4_G0F467"
        sqlString += ", tb4.G0F462 As tb4_G0F462"        '①総額表４（２）表５３行一列
        sqlString += ", tb4.G0F463 As tb4_G0F463"        '①総額表４（２）表５４行一列
        sqlString += ", tb4.G0F464 As tb4_G0F464"        '①総額表４（２）表５５行一列
        sqlString += ", tb4.G0F465 As tb4_G0F465"        '①総額表４（２）表５６行一列
        sqlString += ", tb4.G0F466 As tb4_G0F466"        '①総額表４（２）表５７行一列
        sqlString += ", tb4.G0F568 As tb4_G0F568"        '②総額表４（６）表 ７行一列
        sqlString += ", tb4.G0F569 As tb4_G0F569"
        'EGFC296
        sqlString += ", tb4.G0F361 As tb4_G0F361"
        sqlString += ", tb4.G0F362 As tb4_G0F362"
        sqlString += ", tb4.G0F363 As tb4_G0F363"
        sqlString += ", tb4.G0F365 As tb4_G0F365"
        '------------------------------------------------------------------
        'EGFC273
        sqlString += ", tb5.G0F540 As tb5_G0F540"
        sqlString += ", tb5.G0F545 As tb5_G0F545"
        sqlString += ", tb5.G0F550 As tb5_G0F550"
        sqlString += ", tb5.G0F555 As tb5_G0F555"
        'EGFC274
        sqlString += ", tb5.G0F541 As tb5_G0F541"
        sqlString += ", tb5.G0F546 As tb5_G0F546"
        sqlString += ", tb5.G0F551 As tb5_G0F551"
        sqlString += ", tb5.G0F556 As tb5_G0F556"
        'EGFC275
        sqlString += ", tb5.G0F542 As tb5_G0F542"
        sqlString += ", tb5.G0F547 As tb5_G0F547"
        sqlString += ", tb5.G0F552 As tb5_G0F552"
        sqlString += ", tb5.G0F557 As tb5_G0F557"
        'EGFC276
        sqlString += ", tb5.G0F543 As tb5_G0F543"
        sqlString += ", tb5.G0F548 As tb5_G0F548"
        sqlString += ", tb5.G0F553 As tb5_G0F553"
        sqlString += ", tb5.G0F558 As tb5_G0F558"
        'EGFC277
        sqlString += ", tb5.G0F544 As tb5_G0F544"
        sqlString += ", tb5.G0F549 As tb5_G0F549"
        sqlString += ", tb5.G0F554 As tb5_G0F554"
        sqlString += ", tb5.G0F559 As tb5_G0F559"
        'EGFC285
        sqlString += ", tb5.G0F560 As tb5_G0F560"        '②総額表５表２１行一列
        sqlString += ", tb5.G0F561 As tb5_G0F561"
        'EGFC286
        sqlString += ", tb5.G0F563 As tb5_G0F563"        '②総額表５表２３行一列
        sqlString += ", tb5.G0F564 As tb5_G0F564"
        'EGFC293
        sqlString += ", tb5.G0F562 As tb5_G0F562"        '②事業費の内訳（総額表５）表２２行一列
        'EGFC294
        sqlString += ", tb5.G0F565 As tb5_G0F565"        '②事業費の内訳（総額表５）表２４行一列

        ' The inner joins require all five tables to hold a row for the same TCD, HCD and TUKI. An
        ' insurer missing from any one of them produces no row, so no column is added for it.
        sqlString += " FROM GETUF0 As tb1 "
        sqlString += " INNER JOIN GETUF02 As tb2 On tb1.TCD =  tb2.TCD AND tb1.HCD =  tb2.HCD AND tb1.TUKI =  tb2.TUKI"
        sqlString += " INNER JOIN GETUF03 As tb3 On tb1.TCD =  tb3.TCD AND tb1.HCD =  tb3.HCD AND tb1.TUKI =  tb3.TUKI"
        sqlString += " INNER JOIN GETUF04 As tb4 On tb1.TCD =  tb4.TCD AND tb1.HCD =  tb4.HCD AND tb1.TUKI =  tb4.TUKI"
        sqlString += " INNER JOIN GETUF05 As tb5 On tb1.TCD =  tb5.TCD AND tb1.HCD =  tb5.HCD AND tb1.TUKI =  tb5.TUKI"
        ' Single quotes in the month are doubled before splicing. g選択 is inserted as a literal, so
        ' the database evaluates either "0=0 AND tb1.HCD=<given insurer>" or "1=1 AND SEL=1 in
        ' 保険者マスタ". For example, g選択=1 makes the first branch false and keeps every insurer flagged
        ' in the master. The HCD condition leaves out insurer numbers 300 through 888 inclusive;
        ' 299 and 889 pass, 500 does not.
        sqlString += " where tb1.TUKI >= '2008/07/01' AND tb1.TUKI='" & Replace(CStr(gﾈﾝｹﾞﾂ), "'", "''") &
            "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() &
            " AND ((" & g選択 & "=0 AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ") OR (" &
            g選択 & "=1 AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1)) AND (tb1.HCD<300 OR tb1.HCD>888) AND tb4.TCD=tb5.TCD AND tb4.HCD=tb5.HCD AND tb4.TUKI=tb5.TUKI "

        ' The result starts False and is set True only after the reader has been fully processed.
        ' A failure leaves through the Catch as an exception rather than as a False return.
        GF0CHK511 = False
        Try
            ' Runs the assembled text through dbj.ExecuteSql2 and works on the returned reader.
            odr = dbj.ExecuteSql2(sqlString)

            ' With no matching rows the loop is skipped: OUTCNT and GETUERRW stay unchanged and
            ' the method still returns True.
            If (odr.HasRows) Then

                ' Each joined row is one insurer's month and becomes exactly one new column of
                ' GETUERRW.
                While (odr.Read())
                    Dim dtNenndo As Date = odr("tb1_NENDO")
                    ' OUTCNT is incremented before use, so the new column's index is one past the
                    ' last column written by any earlier check sharing this counter.
                    OUTCNT += 1
                    ' ReDim Preserve may only change the last dimension, so the slot count of 400
                    ' stays fixed and only the column count grows. The existing columns keep their
                    ' contents.
                    ReDim Preserve GETUERRW(400, OUTCNT)
                    ' The fiscal-year value is reparsed and written as yyyy/MM/dd text so that
                    ' every column stores the same date shape in slot 0.
                    GETUERRW(0, OUTCNT) = Date.Parse(odr("tb1_NENDO")).ToString("yyyy/MM/dd")
                    ' A null month is stored as an empty string. Other values are normalised to
                    ' yyyy/MM/dd like slot 0.
                    If IsDBNull(odr("tb1_TUKI")) = False Then
                        GETUERRW(1, OUTCNT) = Date.Parse(odr("tb1_TUKI")).ToString("yyyy/MM/dd")
                    Else
                        GETUERRW(1, OUTCNT) = ""
                    End If
                    ' Slots 2 and 3 keep the raw prefecture and insurer numbers that identify the
                    ' row.
                    GETUERRW(2, OUTCNT) = odr("tb1_TCD")
                    GETUERRW(3, OUTCNT) = odr("tb1_HCD")
                    ' Slot 4 gets the fixed value 61 and slot 5 the form name. Both are identical
                    ' for every column this method writes.
                    GETUERRW(4, OUTCNT) = 61 'Service
                    GETUERRW(5, OUTCNT) = "事業月報Ｆ表（１）" 'ErrorService
                    ' Each check follows one layout: code in slot k, base amount in k+84,
                    ' comparison amount in k+168 and verdict in k+252 (here 6, 90, 174, 258). The
                    ' displayed sum and the ○/× test repeat the same formula, so a change must be
                    ' made in both places. Example: G0F002=1000 with parts 600+300+100 gives
                    ' "1,000" and "○"; if G0F006 were 50, the sum would be 950 and the verdict
                    ' "×".
                    GETUERRW(6, OUTCNT) = "EGFC268" 'エラーコード

                    '基準金額
                    GETUERRW(90, OUTCNT) = Val(odr("tb1_G0F002")).ToString("#,0")

                    '内訳Ａの計
                    GETUERRW(174, OUTCNT) = Val(odr("tb1_G0F003") + odr("tb1_G0F004") + odr("tb1_G0F006")).ToString("#,0")

                    '一致チェック
                    GETUERRW(258, OUTCNT) = If(odr("tb1_G0F002") = odr("tb1_G0F003") + odr("tb1_G0F004") + odr("tb1_G0F006"), "○", "×")

                    ' EGFC269 is the same row check as EGFC268: base G0F008 against the sum of
                    ' G0F009, G0F010 and G0F012. It fills slots 91, 175 and 259.
                    GETUERRW(7, OUTCNT) = "EGFC269" 'エラーコード

                    '基準金額
                    GETUERRW(91, OUTCNT) = Val(odr("tb1_G0F008")).ToString("#,0")

                    '内訳Ｂの計
                    GETUERRW(175, OUTCNT) = Val(odr("tb1_G0F009") + odr("tb1_G0F010") + odr("tb1_G0F012")).ToString("#,0")

                    '一致チェック
                    GETUERRW(259, OUTCNT) = If(odr("tb1_G0F008") = odr("tb1_G0F009") + odr("tb1_G0F010") + odr("tb1_G0F012"), "○", "×")

                    ' EGFC270 checks base G0F014 against G0F015+G0F016+G0F018 and fills slots 92,
                    ' 176 and 260.
                    GETUERRW(8, OUTCNT) = "EGFC270" 'エラーコード

                    '基準金額
                    GETUERRW(92, OUTCNT) = Val(odr("tb1_G0F014")).ToString("#,0")

                    '内訳Ｃの計
                    GETUERRW(176, OUTCNT) = Val(odr("tb1_G0F015") + odr("tb1_G0F016") + odr("tb1_G0F018")).ToString("#,0")

                    '一致チェック
                    GETUERRW(260, OUTCNT) = If(odr("tb1_G0F014") = odr("tb1_G0F015") + odr("tb1_G0F016") + odr("tb1_G0F018"), "○", "×")

                    ' EGFC271 checks base G0F020 against G0F021+G0F022+G0F024. G0F020 and
                    ' G0F021–G0F024 reappear as bases in EGFC274–277, so a single wrong cell can
                    ' turn several verdicts to ×.
                    GETUERRW(9, OUTCNT) = "EGFC271" 'エラーコード

                    '基準金額
                    GETUERRW(93, OUTCNT) = Val(odr("tb1_G0F020")).ToString("#,0")

                    '内訳Ｄの計
                    GETUERRW(177, OUTCNT) = Val(odr("tb1_G0F021") + odr("tb1_G0F022") + odr("tb1_G0F024")).ToString("#,0")

                    '一致チェック
                    GETUERRW(261, OUTCNT) = If(odr("tb1_G0F020") = odr("tb1_G0F021") + odr("tb1_G0F022") + odr("tb1_G0F024"), "○", "×")

                    ' EGFC272 checks base G0F026 against G0F027+G0F028+G0F030. G0F026 is also the
                    ' base of EGFC013, and G0F027–G0F030 are the bases of EGFC014–017.
                    GETUERRW(10, OUTCNT) = "EGFC272" 'エラーコード

                    '基準金額
                    GETUERRW(94, OUTCNT) = Val(odr("tb1_G0F026")).ToString("#,0")

                    '内訳Ｅの計
                    GETUERRW(178, OUTCNT) = Val(odr("tb1_G0F027") + odr("tb1_G0F028") + odr("tb1_G0F030")).ToString("#,0")

                    '一致チェック
                    GETUERRW(262, OUTCNT) = If(odr("tb1_G0F026") = odr("tb1_G0F027") + odr("tb1_G0F028") + odr("tb1_G0F030"), "○", "×")

                    ' EGFC273 adds four tb5 amounts to the two tb1 parts. Example: G0F007=10 and
                    ' G0F013=20 with tb5 values 1, 2, 3 and 4 give a sum of 40, so G0F019 must
                    ' equal 40 for "○".
                    GETUERRW(11, OUTCNT) = "EGFC273" 'エラーコード

                    '基準金額
                    GETUERRW(95, OUTCNT) = Val(odr("tb1_G0F019")).ToString("#,0")

                    '内訳Ｆの計
                    '　総額表１表９行、地域生活支援事業の内容を総額表５表１～５行①列目～④列目から取り込みG0F013に足す
                    GETUERRW(179, OUTCNT) = Val(odr("tb1_G0F007") + odr("tb1_G0F013") + odr("tb5_G0F540") + odr("tb5_G0F545") + odr("tb5_G0F550") + odr("tb5_G0F555")).ToString("#,0")

                    '一致チェック
                    GETUERRW(263, OUTCNT) = If(odr("tb1_G0F019") = odr("tb1_G0F007") + odr("tb1_G0F013") + odr("tb5_G0F540") + odr("tb5_G0F545") + odr("tb5_G0F550") + odr("tb5_G0F555"), "○", "×")

                    ' EGFC274 is a column-style check. Base G0F020 (slot 96) must equal
                    ' G0F008+G0F014 plus the four tb5 amounts G0F541, 546, 551 and 556.
                    GETUERRW(12, OUTCNT) = "EGFC274" 'エラーコード

                    '基準金額
                    GETUERRW(96, OUTCNT) = Val(odr("tb1_G0F020")).ToString("#,0")

                    '内訳Ａの計
                    GETUERRW(180, OUTCNT) = Val(odr("tb1_G0F008") + odr("tb1_G0F014") + odr("tb5_G0F541") + odr("tb5_G0F546") + odr("tb5_G0F551") + odr("tb5_G0F556")).ToString("#,0")

                    '一致チェック
                    GETUERRW(264, OUTCNT) = If(odr("tb1_G0F020") = odr("tb1_G0F008") + odr("tb1_G0F014") + odr("tb5_G0F541") + odr("tb5_G0F546") + odr("tb5_G0F551") + odr("tb5_G0F556"), "○", "×")

                    ' EGFC275 follows the same column pattern with base G0F021, parts G0F009 and
                    ' G0F015, and tb5 G0F542, 547, 552 and 557.
                    GETUERRW(13, OUTCNT) = "EGFC275" 'エラーコード

                    '基準金額
                    GETUERRW(97, OUTCNT) = Val(odr("tb1_G0F021")).ToString("#,0")

                    '内訳Ｂの計
                    GETUERRW(181, OUTCNT) = Val(odr("tb1_G0F009") + odr("tb1_G0F015") + odr("tb5_G0F542") + odr("tb5_G0F547") + odr("tb5_G0F552") + odr("tb5_G0F557")).ToString("#,0")

                    '一致チェック
                    GETUERRW(265, OUTCNT) = If(odr("tb1_G0F021") = odr("tb1_G0F009") + odr("tb1_G0F015") + odr("tb5_G0F542") + odr("tb5_G0F547") + odr("tb5_G0F552") + odr("tb5_G0F557"), "○", "×")

                    ' EGFC276 uses base G0F022, parts G0F010 and G0F016, and tb5 G0F543, 548, 553
                    ' and 558.
                    GETUERRW(14, OUTCNT) = "EGFC276" 'エラーコード

                    '基準金額
                    GETUERRW(98, OUTCNT) = Val(odr("tb1_G0F022")).ToString("#,0")

                    '内訳Ｃの計
                    GETUERRW(182, OUTCNT) = Val(odr("tb1_G0F010") + odr("tb1_G0F016") + odr("tb5_G0F543") + odr("tb5_G0F548") + odr("tb5_G0F553") + odr("tb5_G0F558")).ToString("#,0")

                    '一致チェック
                    GETUERRW(266, OUTCNT) = If(odr("tb1_G0F022") = odr("tb1_G0F010") + odr("tb1_G0F016") + odr("tb5_G0F543") + odr("tb5_G0F548") + odr("tb5_G0F553") + odr("tb5_G0F558"), "○", "×")

                    ' EGFC277 uses base G0F024, parts G0F012 and G0F018, and tb5 G0F544, 549, 554
                    ' and 559.
                    GETUERRW(15, OUTCNT) = "EGFC277" 'エラーコード

                    '基準金額
                    GETUERRW(99, OUTCNT) = Val(odr("tb1_G0F024")).ToString("#,0")

                    '内訳Ｄの計
                    GETUERRW(183, OUTCNT) = Val(odr("tb1_G0F012") + odr("tb1_G0F018") + odr("tb5_G0F544") + odr("tb5_G0F549") + odr("tb5_G0F554") + odr("tb5_G0F559")).ToString("#,0")

                    '一致チェック
                    GETUERRW(267, OUTCNT) = If(odr("tb1_G0F024") = odr("tb1_G0F012") + odr("tb1_G0F018") + odr("tb5_G0F544") + odr("tb5_G0F549") + odr("tb5_G0F554") + odr("tb5_G0F559"), "○", "×")

                    ' EGFC278 is a three-part row check on G0F115 against G0F116+G0F117+G0F119.
                    ' G0F115 and its parts are reused in EGFC013–017.
                    GETUERRW(16, OUTCNT) = "EGFC278" 'エラーコード

                    '基準金額
                    GETUERRW(100, OUTCNT) = Val(odr("tb1_G0F115")).ToString("#,0")

                    '内訳Ａの計
                    GETUERRW(184, OUTCNT) = Val(odr("tb1_G0F116") + odr("tb1_G0F117") + odr("tb1_G0F119")).ToString("#,0")

                    '一致チェック
                    GETUERRW(268, OUTCNT) = If(odr("tb1_G0F115") = odr("tb1_G0F116") + odr("tb1_G0F117") + odr("tb1_G0F119"), "○", "×")

                    ' EGFC012 checks the grand amount G0F025 against four subtotals: G0F001,
                    ' G0F019, G0F109 and G0F114.
                    GETUERRW(17, OUTCNT) = "EGFC012" 'エラーコード

                    '基準金額
                    GETUERRW(101, OUTCNT) = Val(odr("tb1_G0F025")).ToString("#,0")

                    '内訳Ａの計
                    GETUERRW(185, OUTCNT) = Val(odr("tb1_G0F001") + odr("tb1_G0F019") + odr("tb1_G0F109") + odr("tb1_G0F114")).ToString("#,0")

                    '一致チェック
                    GETUERRW(269, OUTCNT) = If(odr("tb1_G0F025") = odr("tb1_G0F001") + odr("tb1_G0F019") + odr("tb1_G0F109") + odr("tb1_G0F114"), "○", "×")

                    ' EGFC013 reuses G0F026, the EGFC272 base, and checks it against the row
                    ' totals G0F002, G0F020 and G0F115 from EGFC268, 271 and 278.
                    GETUERRW(18, OUTCNT) = "EGFC013" 'エラーコード

                    '基準金額
                    GETUERRW(102, OUTCNT) = Val(odr("tb1_G0F026")).ToString("#,0")

                    '内訳Ｂの計
                    GETUERRW(186, OUTCNT) = Val(odr("tb1_G0F002") + odr("tb1_G0F020") + odr("tb1_G0F115")).ToString("#,0")

                    '一致チェック
                    GETUERRW(270, OUTCNT) = If(odr("tb1_G0F026") = odr("tb1_G0F002") + odr("tb1_G0F020") + odr("tb1_G0F115"), "○", "×")

                    ' EGFC014, 015 and 017 each add four items that sit in the same position
                    ' across the detail rows. Here G0F027 must equal G0F003+G0F021+G0F110+G0F116.
                    GETUERRW(19, OUTCNT) = "EGFC014" 'エラーコード

                    '基準金額
                    GETUERRW(103, OUTCNT) = Val(odr("tb1_G0F027")).ToString("#,0")

                    '内訳Ｃの計
                    GETUERRW(187, OUTCNT) = Val(odr("tb1_G0F003") + odr("tb1_G0F021") + odr("tb1_G0F110") + odr("tb1_G0F116")).ToString("#,0")

                    '一致チェック
                    GETUERRW(271, OUTCNT) = If(odr("tb1_G0F027") = odr("tb1_G0F003") + odr("tb1_G0F021") + odr("tb1_G0F110") + odr("tb1_G0F116"), "○", "×")

                    ' EGFC015 checks G0F028 against G0F004+G0F022+G0F111+G0F117.
                    GETUERRW(20, OUTCNT) = "EGFC015" 'エラーコード

                    '基準金額
                    GETUERRW(104, OUTCNT) = Val(odr("tb1_G0F028")).ToString("#,0")

                    '内訳Ｄの計
                    GETUERRW(188, OUTCNT) = Val(odr("tb1_G0F004") + odr("tb1_G0F022") + odr("tb1_G0F111") + odr("tb1_G0F117")).ToString("#,0")

                    '一致チェック
                    GETUERRW(272, OUTCNT) = If(odr("tb1_G0F028") = odr("tb1_G0F004") + odr("tb1_G0F022") + odr("tb1_G0F111") + odr("tb1_G0F117"), "○", "×")

                    ' EGFC017 checks G0F030 against G0F006+G0F024+G0F113+G0F119. Its code goes in
                    ' slot 21 even though its number skips EGFC016.
                    GETUERRW(21, OUTCNT) = "EGFC017" 'エラーコード

                    '基準金額
                    GETUERRW(105, OUTCNT) = Val(odr("tb1_G0F030")).ToString("#,0")

                    '内訳Ｅの計
                    GETUERRW(189, OUTCNT) = Val(odr("tb1_G0F006") + odr("tb1_G0F024") + odr("tb1_G0F113") + odr("tb1_G0F119")).ToString("#,0")

                    '一致チェック
                    GETUERRW(273, OUTCNT) = If(odr("tb1_G0F030") = odr("tb1_G0F006") + odr("tb1_G0F024") + odr("tb1_G0F113") + odr("tb1_G0F119"), "○", "×")

                    ' EGFC279 checks base G0F212 against G0F213+G0F214+G0F216. G0F212 is also the
                    ' base of EGFC189.
                    GETUERRW(22, OUTCNT) = "EGFC279" 'エラーコード

                    '基準金額
                    GETUERRW(106, OUTCNT) = Val(odr("tb1_G0F212")).ToString("#,0")

                    '内訳Ａの計
                    GETUERRW(190, OUTCNT) = Val(odr("tb1_G0F213") + odr("tb1_G0F214") + odr("tb1_G0F216")).ToString("#,0")

                    '一致チェック
                    GETUERRW(274, OUTCNT) = If(odr("tb1_G0F212") = odr("tb1_G0F213") + odr("tb1_G0F214") + odr("tb1_G0F216"), "○", "×")

                    ' From here to slot 30 the code slot holds seven spaces. The check is still
                    ' computed, but it carries no code. This tb2 check compares G0F218 with the
                    ' sum of four parts.
                    GETUERRW(23, OUTCNT) = New String(" "c, 7) 'エラーコード

                    '基準金額
                    GETUERRW(107, OUTCNT) = Val(odr("tb2_G0F218")).ToString("#,0")

                    '内訳Ｂの計
                    GETUERRW(191, OUTCNT) = Val(odr("tb2_G0F219") + odr("tb2_G0F220") + odr("tb2_G0F221") + odr("tb2_G0F222")).ToString("#,0")

                    '一致チェック
                    GETUERRW(275, OUTCNT) = If(odr("tb2_G0F218") = odr("tb2_G0F219") + odr("tb2_G0F220") + odr("tb2_G0F221") + odr("tb2_G0F222"), "○", "×")

                    ' This uncoded tb2 check compares G0F224 with G0F225 through G0F228. G0F224 is
                    ' also compared one-to-one with G0F489 in slot 45.
                    GETUERRW(24, OUTCNT) = New String(" "c, 7) 'エラーコード

                    '基準金額
                    GETUERRW(108, OUTCNT) = Val(odr("tb2_G0F224")).ToString("#,0")

                    '内訳Ｃの計
                    GETUERRW(192, OUTCNT) = Val(odr("tb2_G0F225") + odr("tb2_G0F226") + odr("tb2_G0F227") + odr("tb2_G0F228")).ToString("#,0")

                    '一致チェック
                    GETUERRW(276, OUTCNT) = If(odr("tb2_G0F224") = odr("tb2_G0F225") + odr("tb2_G0F226") + odr("tb2_G0F227") + odr("tb2_G0F228"), "○", "×")

                    ' This uncoded check is a direct equality rather than a sum. Slot 193 shows
                    ' G0F475, and the verdict is ○ only when it equals G0F217.
                    GETUERRW(25, OUTCNT) = New String(" "c, 7) 'エラーコード

                    '基準金額
                    GETUERRW(109, OUTCNT) = Val(odr("tb2_G0F217")).ToString("#,0")

                    '比較金額
                    GETUERRW(193, OUTCNT) = Val(odr("tb2_G0F475")).ToString("#,0")

                    '一致チェック
                    GETUERRW(277, OUTCNT) = If(odr("tb2_G0F217") = odr("tb2_G0F475"), "○", "×")

                    ' This uncoded check compares G0F218, the base already used in slot 107,
                    ' one-to-one with G0F491.
                    GETUERRW(26, OUTCNT) = New String(" "c, 7) 'エラーコード

                    '基準金額
                    GETUERRW(110, OUTCNT) = Val(odr("tb2_G0F218")).ToString("#,0")

                    '比較金額
                    GETUERRW(194, OUTCNT) = Val(odr("tb2_G0F491")).ToString("#,0")

                    '一致チェック
                    GETUERRW(278, OUTCNT) = If(odr("tb2_G0F218") = odr("tb2_G0F491"), "○", "×")

                    ' This uncoded check is the tb3 counterpart of slot 23: G0F272 against
                    ' G0F273+G0F274+G0F275+G0F276.
                    GETUERRW(27, OUTCNT) = New String(" "c, 7) 'エラーコード

                    '基準金額
                    GETUERRW(111, OUTCNT) = Val(odr("tb3_G0F272")).ToString("#,0")

                    '内訳の計
                    GETUERRW(195, OUTCNT) = Val(odr("tb3_G0F273") + odr("tb3_G0F274") + odr("tb3_G0F275") + odr("tb3_G0F276")).ToString("#,0")

                    '一致チェック
                    GETUERRW(279, OUTCNT) = If(odr("tb3_G0F272") = odr("tb3_G0F273") + odr("tb3_G0F274") + odr("tb3_G0F275") + odr("tb3_G0F276"), "○", "×")

                    ' This uncoded tb3 check compares G0F278 with G0F279 through G0F282. G0F278 is
                    ' compared again with G0F513 in slot 47.
                    GETUERRW(28, OUTCNT) = New String(" "c, 7) 'エラーコード

                    '基準金額
                    GETUERRW(112, OUTCNT) = Val(odr("tb3_G0F278")).ToString("#,0")

                    '内訳の計
                    GETUERRW(196, OUTCNT) = Val(odr("tb3_G0F279") + odr("tb3_G0F280") + odr("tb3_G0F281") + odr("tb3_G0F282")).ToString("#,0")

                    '一致チェック
                    GETUERRW(280, OUTCNT) = If(odr("tb3_G0F278") = odr("tb3_G0F279") + odr("tb3_G0F280") + odr("tb3_G0F281") + odr("tb3_G0F282"), "○", "×")

                    ' This uncoded check is a direct equality of tb3 G0F271 with G0F499.
                    GETUERRW(29, OUTCNT) = New String(" "c, 7) 'エラーコード

                    '基準金額
                    GETUERRW(113, OUTCNT) = Val(odr("tb3_G0F271")).ToString("#,0")

                    '比較金額
                    GETUERRW(197, OUTCNT) = Val(odr("tb3_G0F499")).ToString("#,0")

                    '一致チェック
                    GETUERRW(281, OUTCNT) = If(odr("tb3_G0F271") = odr("tb3_G0F499"), "○", "×")

                    ' This uncoded check compares G0F272 one-to-one with G0F515, on top of its
                    ' four-part check in slot 27.
                    GETUERRW(30, OUTCNT) = New String(" "c, 7) 'エラーコード

                    '基準金額
                    GETUERRW(114, OUTCNT) = Val(odr("tb3_G0F272")).ToString("#,0")

                    '比較金額
                    GETUERRW(198, OUTCNT) = Val(odr("tb3_G0F515")).ToString("#,0")

                    '一致チェック
                    GETUERRW(282, OUTCNT) = If(odr("tb3_G0F272") = odr("tb3_G0F515"), "○", "×")

                    ' EGFC280 is a tb4 three-part row check: G0F326 against G0F327+G0F328+G0F330.
                    ' G0F326 is also a part of EGFC129 and the base of EGFC136.
                    GETUERRW(31, OUTCNT) = "EGFC280" 'エラーコード

                    '基準金額
                    GETUERRW(115, OUTCNT) = Val(odr("tb4_G0F326")).ToString("#,0")

                    '内訳Ａの計
                    GETUERRW(199, OUTCNT) = Val(odr("tb4_G0F327") + odr("tb4_G0F328") + odr("tb4_G0F330")).ToString("#,0")

                    '一致チェック
                    GETUERRW(283, OUTCNT) = If(odr("tb4_G0F326") = odr("tb4_G0F327") + odr("tb4_G0F328") + odr("tb4_G0F330"), "○", "×")

                    ' EGFC281 checks G0F332 against G0F333+G0F334+G0F336. G0F332 is compared again
                    ' with G0F537 under EGFC195.
                    GETUERRW(32, OUTCNT) = "EGFC281" 'エラーコード

                    '基準金額
                    GETUERRW(116, OUTCNT) = Val(odr("tb4_G0F332")).ToString("#,0")

                    '内訳Ｂの計
                    GETUERRW(200, OUTCNT) = Val(odr("tb4_G0F333") + odr("tb4_G0F334") + odr("tb4_G0F336")).ToString("#,0")

                    '一致チェック
                    GETUERRW(284, OUTCNT) = If(odr("tb4_G0F332") = odr("tb4_G0F333") + odr("tb4_G0F334") + odr("tb4_G0F336"), "○", "×")

                    ' EGFC128 checks G0F372 against four tb4 amounts: G0F325, G0F337, G0F354 and
                    ' G0F366.
                    GETUERRW(33, OUTCNT) = "EGFC128" 'エラーコード

                    '基準金額
                    GETUERRW(117, OUTCNT) = Val(odr("tb4_G0F372")).ToString("#,0")

                    '内訳Ｃの計
                    GETUERRW(201, OUTCNT) = Val(odr("tb4_G0F325") + odr("tb4_G0F337") + odr("tb4_G0F354") + odr("tb4_G0F366")).ToString("#,0")

                    '一致チェック
                    GETUERRW(285, OUTCNT) = If(odr("tb4_G0F372") = odr("tb4_G0F325") + odr("tb4_G0F337") + odr("tb4_G0F354") + odr("tb4_G0F366"), "○", "×")

                    ' EGFC129 has only three parts, and the first of them is G0F326, the EGFC280
                    ' base. A mismatch in EGFC280 can therefore also show up here.
                    GETUERRW(34, OUTCNT) = "EGFC129" 'エラーコード

                    '基準金額
                    GETUERRW(118, OUTCNT) = Val(odr("tb4_G0F373")).ToString("#,0")

                    '内訳Ｄの計
                    GETUERRW(202, OUTCNT) = Val(odr("tb4_G0F326") + odr("tb4_G0F355") + odr("tb4_G0F367")).ToString("#,0")

                    '一致チェック
                    GETUERRW(286, OUTCNT) = If(odr("tb4_G0F373") = odr("tb4_G0F326") + odr("tb4_G0F355") + odr("tb4_G0F367"), "○", "×")

                    ' EGFC130, 131 and 133 run the same four-part pattern: G0F374 against G0F327,
                    ' G0F338, G0F356 and G0F368.
                    GETUERRW(35, OUTCNT) = "EGFC130" 'エラーコード

                    '基準金額
                    GETUERRW(119, OUTCNT) = Val(odr("tb4_G0F374")).ToString("#,0")

                    '内訳Ｅの計
                    GETUERRW(203, OUTCNT) = Val(odr("tb4_G0F327") + odr("tb4_G0F338") + odr("tb4_G0F356") + odr("tb4_G0F368")).ToString("#,0")

                    '一致チェック
                    GETUERRW(287, OUTCNT) = If(odr("tb4_G0F374") = odr("tb4_G0F327") + odr("tb4_G0F338") + odr("tb4_G0F356") + odr("tb4_G0F368"), "○", "×")

                    ' EGFC131 checks G0F375 against G0F328+G0F339+G0F357+G0F369.
                    GETUERRW(36, OUTCNT) = "EGFC131" 'エラーコード

                    '基準金額
                    GETUERRW(120, OUTCNT) = Val(odr("tb4_G0F375")).ToString("#,0")

                    '内訳Ｆの計
                    GETUERRW(204, OUTCNT) = Val(odr("tb4_G0F328") + odr("tb4_G0F339") + odr("tb4_G0F357") + odr("tb4_G0F369")).ToString("#,0")

                    '一致チェック
                    GETUERRW(288, OUTCNT) = If(odr("tb4_G0F375") = odr("tb4_G0F328") + odr("tb4_G0F339") + odr("tb4_G0F357") + odr("tb4_G0F369"), "○", "×")

                    ' EGFC133 checks G0F377 against G0F330+G0F341+G0F359+G0F371. No EGFC132 is
                    ' written in this method.
                    GETUERRW(37, OUTCNT) = "EGFC133" 'エラーコード

                    '基準金額
                    GETUERRW(121, OUTCNT) = Val(odr("tb4_G0F377")).ToString("#,0")

                    '内訳Ｇの計
                    GETUERRW(205, OUTCNT) = Val(odr("tb4_G0F330") + odr("tb4_G0F341") + odr("tb4_G0F359") + odr("tb4_G0F371")).ToString("#,0")

                    '一致チェック
                    GETUERRW(289, OUTCNT) = If(odr("tb4_G0F377") = odr("tb4_G0F330") + odr("tb4_G0F341") + odr("tb4_G0F359") + odr("tb4_G0F371"), "○", "×")

                    ' EGFC135 and 136 are one-to-one equalities between a tb4 amount and another
                    ' tb4 field. Here G0F325 is compared with G0F523.
                    GETUERRW(38, OUTCNT) = "EGFC135" 'エラーコード

                    '基準金額
                    GETUERRW(122, OUTCNT) = Val(odr("tb4_G0F325")).ToString("#,0")

                    '比較金額
                    GETUERRW(206, OUTCNT) = Val(odr("tb4_G0F523")).ToString("#,0")

                    '一致チェック
                    GETUERRW(290, OUTCNT) = If(odr("tb4_G0F325") = odr("tb4_G0F523"), "○", "×")

                    ' EGFC136 compares G0F326 with G0F539.
                    GETUERRW(39, OUTCNT) = "EGFC136" 'エラーコード

                    '基準金額
                    GETUERRW(123, OUTCNT) = Val(odr("tb4_G0F326")).ToString("#,0")

                    '比較金額
                    GETUERRW(207, OUTCNT) = Val(odr("tb4_G0F539")).ToString("#,0")

                    '一致チェック
                    GETUERRW(291, OUTCNT) = If(odr("tb4_G0F326") = odr("tb4_G0F539"), "○", "×")

                    ' EGFC177 is a two-part check: G0F001 must equal G0F070+G0F088. Example: 500
                    ' and 250 give "750", so G0F001=750 yields "○".
                    GETUERRW(40, OUTCNT) = "EGFC177" 'エラーコード

                    '基準金額
                    GETUERRW(124, OUTCNT) = Val(odr("tb1_G0F001")).ToString("#,0")

                    '内訳Ａの計
                    GETUERRW(208, OUTCNT) = Val(odr("tb1_G0F070") + odr("tb1_G0F088")).ToString("#,0")

                    '一致チェック
                    GETUERRW(292, OUTCNT) = If(odr("tb1_G0F001") = odr("tb1_G0F070") + odr("tb1_G0F088"), "○", "×")

                    ' EGFC178 checks G0F002, the EGFC268 base, against G0F082+G0F102.
                    GETUERRW(41, OUTCNT) = "EGFC178" 'エラーコード

                    '基準金額
                    GETUERRW(125, OUTCNT) = Val(odr("tb1_G0F002")).ToString("#,0")

                    '内訳Ａの計
                    GETUERRW(209, OUTCNT) = Val(odr("tb1_G0F082") + odr("tb1_G0F102")).ToString("#,0")

                    '一致チェック
                    GETUERRW(293, OUTCNT) = If(odr("tb1_G0F002") = odr("tb1_G0F082") + odr("tb1_G0F102"), "○", "×")

                    ' EGFC188 checks G0F211 against G0F120+G0F123.
                    GETUERRW(42, OUTCNT) = "EGFC188" 'エラーコード

                    '基準金額
                    GETUERRW(126, OUTCNT) = Val(odr("tb1_G0F211")).ToString("#,0")

                    '内訳Ａの計
                    GETUERRW(210, OUTCNT) = Val(odr("tb1_G0F120") + odr("tb1_G0F123")).ToString("#,0")

                    '一致チェック
                    GETUERRW(294, OUTCNT) = If(odr("tb1_G0F211") = odr("tb1_G0F120") + odr("tb1_G0F123"), "○", "×")

                    ' EGFC189 checks G0F212, the EGFC279 base, against G0F122+G0F125.
                    GETUERRW(43, OUTCNT) = "EGFC189" 'エラーコード

                    '基準金額
                    GETUERRW(127, OUTCNT) = Val(odr("tb1_G0F212")).ToString("#,0")

                    '内訳Ａの計
                    GETUERRW(211, OUTCNT) = Val(odr("tb1_G0F122") + odr("tb1_G0F125")).ToString("#,0")

                    '一致チェック
                    GETUERRW(295, OUTCNT) = If(odr("tb1_G0F212") = odr("tb1_G0F122") + odr("tb1_G0F125"), "○", "×")

                    ' Slots 44–47 are uncoded one-to-one equalities. Here tb2 G0F223 is compared
                    ' with G0F473.
                    GETUERRW(44, OUTCNT) = New String(" "c, 7) 'エラーコード

                    '基準金額
                    GETUERRW(128, OUTCNT) = Val(odr("tb2_G0F223")).ToString("#,0")

                    '比較金額
                    GETUERRW(212, OUTCNT) = Val(odr("tb2_G0F473")).ToString("#,0")

                    '一致チェック
                    GETUERRW(296, OUTCNT) = If(odr("tb2_G0F223") = odr("tb2_G0F473"), "○", "×")

                    ' This uncoded check compares tb2 G0F224 with G0F489.
                    GETUERRW(45, OUTCNT) = New String(" "c, 7) 'エラーコード

                    '基準金額
                    GETUERRW(129, OUTCNT) = Val(odr("tb2_G0F224")).ToString("#,0")

                    '比較金額
                    GETUERRW(213, OUTCNT) = Val(odr("tb2_G0F489")).ToString("#,0")

                    '一致チェック
                    GETUERRW(297, OUTCNT) = If(odr("tb2_G0F224") = odr("tb2_G0F489"), "○", "×")

                    ' This uncoded check compares tb3 G0F277 with G0F497.
                    GETUERRW(46, OUTCNT) = New String(" "c, 7) 'エラーコード

                    '基準金額
                    GETUERRW(130, OUTCNT) = Val(odr("tb3_G0F277")).ToString("#,0")

                    '比較金額
                    GETUERRW(214, OUTCNT) = Val(odr("tb3_G0F497")).ToString("#,0")

                    '一致チェック
                    GETUERRW(298, OUTCNT) = If(odr("tb3_G0F277") = odr("tb3_G0F497"), "○", "×")

                    ' This uncoded check compares tb3 G0F278 with G0F513.
                    GETUERRW(47, OUTCNT) = New String(" "c, 7) 'エラーコード

                    '基準金額
                    GETUERRW(131, OUTCNT) = Val(odr("tb3_G0F278")).ToString("#,0")

                    '比較金額
                    GETUERRW(215, OUTCNT) = Val(odr("tb3_G0F513")).ToString("#,0")

                    '一致チェック
                    GETUERRW(299, OUTCNT) = If(odr("tb3_G0F278") = odr("tb3_G0F513"), "○", "×")

                    ' EGFC194 compares tb4 G0F331 one-to-one with G0F521.
                    GETUERRW(48, OUTCNT) = "EGFC194" 'エラーコード

                    '基準金額
                    GETUERRW(132, OUTCNT) = Val(odr("tb4_G0F331")).ToString("#,0")

                    '比較金額
                    GETUERRW(216, OUTCNT) = Val(odr("tb4_G0F521")).ToString("#,0")

                    '一致チェック
                    GETUERRW(300, OUTCNT) = If(odr("tb4_G0F331") = odr("tb4_G0F521"), "○", "×")

                    ' EGFC195 compares tb4 G0F332 one-to-one with G0F537.
                    GETUERRW(49, OUTCNT) = "EGFC195" 'エラーコード

                    '基準金額
                    GETUERRW(133, OUTCNT) = Val(odr("tb4_G0F332")).ToString("#,0")

                    '比較金額
                    GETUERRW(217, OUTCNT) = Val(odr("tb4_G0F537")).ToString("#,0")

                    '一致チェック
                    GETUERRW(301, OUTCNT) = If(odr("tb4_G0F332") = odr("tb4_G0F537"), "○", "×")

                    ' EGFC282 checks G0F355 against G0F356+G0F357+G0F359. Each of these values is
                    ' also a part in EGFC129–133.
                    GETUERRW(50, OUTCNT) = "EGFC282" 'エラーコード

                    '基準金額
                    GETUERRW(134, OUTCNT) = Val(odr("tb4_G0F355")).ToString("#,0")

                    '内訳Ａの計
                    GETUERRW(218, OUTCNT) = Val(odr("tb4_G0F356") + odr("tb4_G0F357") + odr("tb4_G0F359")).ToString("#,0")

                    '一致チェック
                    GETUERRW(302, OUTCNT) = If(odr("tb4_G0F355") = odr("tb4_G0F356") + odr("tb4_G0F357") + odr("tb4_G0F359"), "○", "×")

                    ' EGFC283 checks G0F367 against G0F368+G0F369+G0F371.
                    GETUERRW(51, OUTCNT) = "EGFC283" 'エラーコード

                    '基準金額
                    GETUERRW(135, OUTCNT) = Val(odr("tb4_G0F367")).ToString("#,0")

                    '内訳Ａの計
                    GETUERRW(219, OUTCNT) = Val(odr("tb4_G0F368") + odr("tb4_G0F369") + odr("tb4_G0F371")).ToString("#,0")

                    '一致チェック
                    GETUERRW(303, OUTCNT) = If(odr("tb4_G0F367") = odr("tb4_G0F368") + odr("tb4_G0F369") + odr("tb4_G0F371"), "○", "×")

                    ' EGFC284 checks G0F373, the EGFC129 base, against the other three bases
                    ' G0F374, G0F375 and G0F377.
                    GETUERRW(52, OUTCNT) = "EGFC284" 'エラーコード

                    '基準金額
                    GETUERRW(136, OUTCNT) = Val(odr("tb4_G0F373")).ToString("#,0")

                    '内訳Ａの計
                    GETUERRW(220, OUTCNT) = Val(odr("tb4_G0F374") + odr("tb4_G0F375") + odr("tb4_G0F377")).ToString("#,0")

                    '一致チェック
                    GETUERRW(304, OUTCNT) = If(odr("tb4_G0F373") = odr("tb4_G0F374") + odr("tb4_G0F375") + odr("tb4_G0F377"), "○", "×")

                    ' EGFC285 sums seven parts: five tb1 amounts plus tb5 G0F560 and G0F561.
                    ' G0F036 is also the upper bound used by EGFC293.
                    GETUERRW(53, OUTCNT) = "EGFC285" 'エラーコード

                    '基準金額
                    GETUERRW(137, OUTCNT) = Val(odr("tb1_G0F036")).ToString("#,0")

                    '内訳Ａの計
                    GETUERRW(221, OUTCNT) = Val(odr("tb1_G0F031") + odr("tb1_G0F032") + odr("tb1_G0F033") + odr("tb1_G0F034") + odr("tb1_G0F035") + odr("tb5_G0F560") + odr("tb5_G0F561")).ToString("#,0")

                    '一致チェック
                    GETUERRW(305, OUTCNT) = If(odr("tb1_G0F036") = odr("tb1_G0F031") + odr("tb1_G0F032") + odr("tb1_G0F033") + odr("tb1_G0F034") + odr("tb1_G0F035") + odr("tb5_G0F560") + odr("tb5_G0F561"), "○", "×")

                    ' EGFC286 also sums seven parts: tb1 G0F043–G0F047 plus tb5 G0F563 and G0F564.
                    ' G0F048 is the upper bound used by EGFC294.
                    GETUERRW(54, OUTCNT) = "EGFC286" 'エラーコード

                    '基準金額
                    GETUERRW(138, OUTCNT) = Val(odr("tb1_G0F048")).ToString("#,0")

                    '内訳Ａの計
                    GETUERRW(222, OUTCNT) = Val(odr("tb1_G0F043") + odr("tb1_G0F044") + odr("tb1_G0F045") + odr("tb1_G0F046") + odr("tb1_G0F047") + odr("tb5_G0F563") + odr("tb5_G0F564")).ToString("#,0")

                    '一致チェック
                    GETUERRW(306, OUTCNT) = If(odr("tb1_G0F048") = odr("tb1_G0F043") + odr("tb1_G0F044") + odr("tb1_G0F045") + odr("tb1_G0F046") + odr("tb1_G0F047") + odr("tb5_G0F563") + odr("tb5_G0F564"), "○", "×")

                    ' EGFC287 sums seven tb4 parts: G0F450–G0F454 plus G0F566 and G0F567, checked
                    ' against G0F455.
                    GETUERRW(55, OUTCNT) = "EGFC287" 'エラーコード

                    '基準金額
                    GETUERRW(139, OUTCNT) = Val(odr("tb4_G0F455")).ToString("#,0")

                    '内訳Ａの計
                    GETUERRW(223, OUTCNT) = Val(odr("tb4_G0F450") + odr("tb4_G0F451") + odr("tb4_G0F452") + odr("tb4_G0F453") + odr("tb4_G0F454") + odr("tb4_G0F566") + odr("tb4_G0F567")).ToString("#,0")

                    '一致チェック
                    GETUERRW(307, OUTCNT) = If(odr("tb4_G0F455") = odr("tb4_G0F450") + odr("tb4_G0F451") + odr("tb4_G0F452") + odr("tb4_G0F453") + odr("tb4_G0F454") + odr("tb4_G0F566") + odr("tb4_G0F567"), "○", "×")

                    ' EGFC288 sums tb4 G0F462–G0F466 plus G0F568 and G0F569, checked against
                    ' G0F467.
                    GETUERRW(56, OUTCNT) = "EGFC288" 'エラーコード

                    '基準金額
                    GETUERRW(140, OUTCNT) = Val(odr("tb4_G0F467")).ToString("#,0")

                    '内訳Ａの計
                    GETUERRW(224, OUTCNT) = Val(odr("tb4_G0F462") + odr("tb4_G0F463") + odr("tb4_G0F464") + odr("tb4_G0F465") + odr("tb4_G0F466") + odr("tb4_G0F568") + odr("tb4_G0F569")).ToString("#,0")

                    '一致チェック
                    GETUERRW(308, OUTCNT) = If(odr("tb4_G0F467") = odr("tb4_G0F462") + odr("tb4_G0F463") + odr("tb4_G0F464") + odr("tb4_G0F465") + odr("tb4_G0F466") + odr("tb4_G0F568") + odr("tb4_G0F569"), "○", "×")

                    ' EGFC289–292 check the tb5 amounts on their own. In each group of five, the
                    ' first value must equal the sum of the next three. Here G0F541 is checked
                    ' against G0F542+G0F543+G0F544.
                    GETUERRW(57, OUTCNT) = "EGFC289" 'エラーコード

                    '基準金額
                    GETUERRW(141, OUTCNT) = Val(odr("tb5_G0F541")).ToString("#,0")

                    '内訳Ａの計
                    GETUERRW(225, OUTCNT) = Val(odr("tb5_G0F542") + odr("tb5_G0F543") + odr("tb5_G0F544")).ToString("#,0")

                    '一致チェック
                    GETUERRW(309, OUTCNT) = If(odr("tb5_G0F541") = odr("tb5_G0F542") + odr("tb5_G0F543") + odr("tb5_G0F544"), "○", "×")

                    ' EGFC290 checks G0F546 against G0F547+G0F548+G0F549.
                    GETUERRW(58, OUTCNT) = "EGFC290" 'エラーコード

                    '基準金額
                    GETUERRW(142, OUTCNT) = Val(odr("tb5_G0F546")).ToString("#,0")

                    '内訳Ａの計
                    GETUERRW(226, OUTCNT) = Val(odr("tb5_G0F547") + odr("tb5_G0F548") + odr("tb5_G0F549")).ToString("#,0")

                    '一致チェック
                    GETUERRW(310, OUTCNT) = If(odr("tb5_G0F546") = odr("tb5_G0F547") + odr("tb5_G0F548") + odr("tb5_G0F549"), "○", "×")

                    ' EGFC291 checks G0F551 against G0F552+G0F553+G0F554.
                    GETUERRW(59, OUTCNT) = "EGFC291" 'エラーコード

                    '基準金額
                    GETUERRW(143, OUTCNT) = Val(odr("tb5_G0F551")).ToString("#,0")

                    '内訳Ａの計
                    GETUERRW(227, OUTCNT) = Val(odr("tb5_G0F552") + odr("tb5_G0F553") + odr("tb5_G0F554")).ToString("#,0")

                    '一致チェック
                    GETUERRW(311, OUTCNT) = If(odr("tb5_G0F551") = odr("tb5_G0F552") + odr("tb5_G0F553") + odr("tb5_G0F554"), "○", "×")

                    ' EGFC292 checks G0F556 against G0F557+G0F558+G0F559.
                    GETUERRW(60, OUTCNT) = "EGFC292" 'エラーコード

                    '基準金額
                    GETUERRW(144, OUTCNT) = Val(odr("tb5_G0F556")).ToString("#,0")

                    '内訳Ａの計
                    GETUERRW(228, OUTCNT) = Val(odr("tb5_G0F557") + odr("tb5_G0F558") + odr("tb5_G0F559")).ToString("#,0")

                    '一致チェック
                    GETUERRW(312, OUTCNT) = If(odr("tb5_G0F556") = odr("tb5_G0F557") + odr("tb5_G0F558") + odr("tb5_G0F559"), "○", "×")

                    ' EGFC293 and 294 test "not larger than" instead of equality. Example:
                    ' G0F562=300 and G0F036=300 give "○"; G0F562=301 gives "×".
                    GETUERRW(61, OUTCNT) = "EGFC293" 'エラーコード

                    '基準金額
                    GETUERRW(145, OUTCNT) = Val(odr("tb5_G0F562")).ToString("#,0")

                    '比較金額
                    GETUERRW(229, OUTCNT) = Val(odr("tb1_G0F036")).ToString("#,0")

                    '大小チェック
                    GETUERRW(313, OUTCNT) = If(odr("tb5_G0F562") <= odr("tb1_G0F036"), "○", "×")

                    ' EGFC294 requires tb5 G0F565 to be at most tb1 G0F048, the EGFC286 base.
                    GETUERRW(62, OUTCNT) = "EGFC294" 'エラーコード

                    '基準金額
                    GETUERRW(146, OUTCNT) = Val(odr("tb5_G0F565")).ToString("#,0")

                    '比較金額
                    GETUERRW(230, OUTCNT) = Val(odr("tb1_G0F048")).ToString("#,0")

                    '大小チェック
                    GETUERRW(314, OUTCNT) = If(odr("tb5_G0F565") <= odr("tb1_G0F048"), "○", "×")

                    ' The month is compared with a fixed date string. Earlier months get an empty
                    ' code, while slots 147, 231 and 315 are still filled. The check itself is
                    ' G0F177 against G0F178+G0F179+G0F182.
                    GETUERRW(63, OUTCNT) = If(odr("tb1_TUKI") < "2015/06/01", "", "EGFC295") 'エラーコード

                    '基準金額
                    GETUERRW(147, OUTCNT) = Val(odr("tb1_G0F177")).ToString("#,0")

                    '内訳Ａの計
                    GETUERRW(231, OUTCNT) = Val(odr("tb1_G0F178") + odr("tb1_G0F179") + odr("tb1_G0F182")).ToString("#,0")

                    '一致チェック
                    GETUERRW(315, OUTCNT) = If(odr("tb1_G0F177") = (odr("tb1_G0F178") + odr("tb1_G0F179") + odr("tb1_G0F182")), "○", "×")

                    ' EGFC296 uses the same month gate as EGFC295. For later months it checks tb4
                    ' G0F361 against G0F362+G0F363+G0F365. This is the last slot group written,
                    ' using slots 64, 148, 232 and 316.
                    GETUERRW(64, OUTCNT) = If(odr("tb1_TUKI") < "2015/06/01", "", "EGFC296") 'エラーコード

                    '基準金額
                    GETUERRW(148, OUTCNT) = Val(odr("tb4_G0F361")).ToString("#,0")

                    '内訳Ａの計
                    GETUERRW(232, OUTCNT) = Val(odr("tb4_G0F362") + odr("tb4_G0F363") + odr("tb4_G0F365")).ToString("#,0")

                    '一致チェック
                    GETUERRW(316, OUTCNT) = If(odr("tb4_G0F361") = (odr("tb4_G0F362") + odr("tb4_G0F363") + odr("tb4_G0F365")), "○", "×")
                End While
            End If

            ' The reader is released as soon as all rows are read.
            odr.Dispose()
            ' Clearing the variable keeps the Finally block from disposing the same reader a
            ' second time on the normal path.
            odr = Nothing

        Catch ex As Exception
            ' Any failure, from the query or from a single cell conversion, is rethrown with the
            ' method name prefixed and the original kept as the inner exception. Columns already
            ' appended for earlier rows stay in GETUERRW.
            Throw New Exception("GF0CHK511 " & ex.Message, ex)
        Finally
            ' This covers the failure path, where the reader was opened but the normal disposal
            ' above was never reached.
            If (odr) Is Nothing = False Then
                odr.Dispose()
            End If
        End Try

        ' True signals only that every row was processed. Whether a check failed is read from the
        ' ○/× slots, not from this result.
        GF0CHK511 = True

    End Function
#End Region


End Class
