' Recalculates derived columns for one month of records spread across five linked tables, then
' writes them back. A single joined query fetches the matching rows from GETUF0 and its four
' companion tables. For each row, the loop computes remainders and totals from the stored amounts
' in memory and sends one UPDATE per table, addressed by that table's own PKSEQ. Several columns
' are set to zero, and the recomputed remainders and totals are built from the same inputs, so
' they stay consistent with each other. The method returns True whenever it finishes, and any
' failure is rethrown with the method name as a prefix.
Imports System.Data.Odbc

Partial Public Class ClsKousing

    ''' <summary>
    ''' 更新処理
    ''' </summary>
    Function GF0更41(gikbn1 As Integer) As Boolean
        ' Starts as Nothing so the Finally block can tell whether the query ever returned a reader
        ' before disposing it.
        Dim dr As OdbcDataReader = Nothing
        ' Set to True only after the whole read-and-update loop completes, but the Catch always
        ' rethrows, so a caller never actually receives False.
        Dim r As Boolean = False

        'tb1～5と合わせて検索
        Dim sql As String
        sql = "select "
        ' The five PKSEQ values are selected so each UPDATE can address exactly the row of its own
        ' table that took part in this joined row.
        sql &= " tb1.PKSEQ as tb1_PKSEQ"
        sql &= ",tb2.PKSEQ as tb2_PKSEQ"
        sql &= ",tb3.PKSEQ as tb3_PKSEQ"
        sql &= ",tb4.PKSEQ as tb4_PKSEQ"
        sql &= ",tb5.PKSEQ as tb5_PKSEQ"
        ' Every column is aliased with its table prefix, so columns of the same name in different
        ' tables can be read by distinct names later in the loop.
        sql &= ",tb1.NENDO as tb1_NENDO"
        sql &= ",tb1.TUKI as tb1_TUKI"
        sql &= ",tb1.TCD as tb1_TCD"
        sql &= ",tb1.HCD as tb1_HCD"
        sql &= ",tb1.DIV as tb1_DIV"
        sql &= ",tb1.CHKKEY as tb1_CHKKEY"
        ' The tb1 block holds the inputs and the targets of the GETUF0 recalculation; many of
        ' these columns are overwritten by the first UPDATE.
        sql &= ",tb1.G0F108 as tb1_G0F108"
        sql &= ",tb1.G0F001 as tb1_G0F001"
        sql &= ",tb1.G0F002 as tb1_G0F002"
        sql &= ",tb1.G0F003 as tb1_G0F003"
        sql &= ",tb1.G0F004 as tb1_G0F004"
        sql &= ",tb1.G0F172 as tb1_G0F172"
        sql &= ",tb1.G0F005 as tb1_G0F005"
        sql &= ",tb1.G0F006 as tb1_G0F006"
        sql &= ",tb1.G0F211 as tb1_G0F211"
        sql &= ",tb1.G0F212 as tb1_G0F212"
        sql &= ",tb1.G0F213 as tb1_G0F213"
        sql &= ",tb1.G0F214 as tb1_G0F214"
        sql &= ",tb1.G0F215 as tb1_G0F215"
        sql &= ",tb1.G0F216 as tb1_G0F216"
        sql &= ",tb1.G0F109 as tb1_G0F109"
        sql &= ",tb1.G0F110 as tb1_G0F110"
        sql &= ",tb1.G0F111 as tb1_G0F111"
        sql &= ",tb1.G0F112 as tb1_G0F112"
        sql &= ",tb1.G0F113 as tb1_G0F113"
        sql &= ",tb1.G0F007 as tb1_G0F007"
        sql &= ",tb1.G0F008 as tb1_G0F008"
        sql &= ",tb1.G0F009 as tb1_G0F009"
        sql &= ",tb1.G0F010 as tb1_G0F010"
        sql &= ",tb1.G0F173 as tb1_G0F173"
        sql &= ",tb1.G0F011 as tb1_G0F011"
        sql &= ",tb1.G0F012 as tb1_G0F012"
        sql &= ",tb1.G0F013 as tb1_G0F013"
        sql &= ",tb1.G0F014 as tb1_G0F014"
        sql &= ",tb1.G0F015 as tb1_G0F015"
        sql &= ",tb1.G0F016 as tb1_G0F016"
        sql &= ",tb1.G0F017 as tb1_G0F017"
        sql &= ",tb1.G0F018 as tb1_G0F018"
        sql &= ",tb1.G0F019 as tb1_G0F019"
        sql &= ",tb1.G0F020 as tb1_G0F020"
        sql &= ",tb1.G0F021 as tb1_G0F021"
        sql &= ",tb1.G0F022 as tb1_G0F022"
        sql &= ",tb1.G0F174 as tb1_G0F174"
        sql &= ",tb1.G0F023 as tb1_G0F023"
        sql &= ",tb1.G0F024 as tb1_G0F024"
        sql &= ",tb1.G0F176 as tb1_G0F176"
        sql &= ",tb1.G0F177 as tb1_G0F177"
        sql &= ",tb1.G0F178 as tb1_G0F178"
        sql &= ",tb1.G0F179 as tb1_G0F179"
        sql &= ",tb1.G0F180 as tb1_G0F180"
        sql &= ",tb1.G0F181 as tb1_G0F181"
        sql &= ",tb1.G0F182 as tb1_G0F182"
        sql &= ",tb1.G0F114 as tb1_G0F114"
        sql &= ",tb1.G0F115 as tb1_G0F115"
        sql &= ",tb1.G0F116 as tb1_G0F116"
        sql &= ",tb1.G0F117 as tb1_G0F117"
        sql &= ",tb1.G0F118 as tb1_G0F118"
        sql &= ",tb1.G0F119 as tb1_G0F119"
        sql &= ",tb1.G0F025 as tb1_G0F025"
        sql &= ",tb1.G0F026 as tb1_G0F026"
        sql &= ",tb1.G0F027 as tb1_G0F027"
        sql &= ",tb1.G0F028 as tb1_G0F028"
        sql &= ",tb1.G0F175 as tb1_G0F175"
        sql &= ",tb1.G0F029 as tb1_G0F029"
        sql &= ",tb1.G0F030 as tb1_G0F030"
        sql &= ",tb1.G0F031 as tb1_G0F031"
        sql &= ",tb1.G0F032 as tb1_G0F032"
        sql &= ",tb1.G0F033 as tb1_G0F033"
        sql &= ",tb1.G0F034 as tb1_G0F034"
        sql &= ",tb1.G0F035 as tb1_G0F035"
        sql &= ",tb1.G0F036 as tb1_G0F036"
        sql &= ",tb1.G0F037 as tb1_G0F037"
        sql &= ",tb1.G0F038 as tb1_G0F038"
        sql &= ",tb1.G0F039 as tb1_G0F039"
        sql &= ",tb1.G0F040 as tb1_G0F040"
        sql &= ",tb1.G0F041 as tb1_G0F041"
        sql &= ",tb1.G0F042 as tb1_G0F042"
        sql &= ",tb1.G0F043 as tb1_G0F043"
        sql &= ",tb1.G0F044 as tb1_G0F044"
        sql &= ",tb1.G0F045 as tb1_G0F045"
        sql &= ",tb1.G0F046 as tb1_G0F046"
        sql &= ",tb1.G0F047 as tb1_G0F047"
        sql &= ",tb1.G0F048 as tb1_G0F048"
        sql &= ",tb1.G0F064 as tb1_G0F064"
        ' The three message columns can be NULL; they are read through an IsDBNull check further
        ' down rather than converted directly.
        sql &= ",tb1.MSG101 as tb1_MSG101"
        sql &= ",tb1.MSG102 as tb1_MSG102"
        sql &= ",tb1.MSG103 as tb1_MSG103"
        ' The tb2 columns are selected here, but the GETUF02 update below writes only zeros or
        ' zero-valued locals into them.
        sql &= ",tb2.G0F210 as tb2_G0F210"
        sql &= ",tb2.G0F217 as tb2_G0F217"
        sql &= ",tb2.G0F218 as tb2_G0F218"
        sql &= ",tb2.G0F219 as tb2_G0F219"
        sql &= ",tb2.G0F220 as tb2_G0F220"
        sql &= ",tb2.G0F221 as tb2_G0F221"
        sql &= ",tb2.G0F222 as tb2_G0F222"
        sql &= ",tb2.G0F223 as tb2_G0F223"
        sql &= ",tb2.G0F224 as tb2_G0F224"
        sql &= ",tb2.G0F225 as tb2_G0F225"
        sql &= ",tb2.G0F226 as tb2_G0F226"
        sql &= ",tb2.G0F227 as tb2_G0F227"
        sql &= ",tb2.G0F228 as tb2_G0F228"
        sql &= ",tb2.G0F229 as tb2_G0F229"
        sql &= ",tb2.G0F230 as tb2_G0F230"
        sql &= ",tb2.G0F231 as tb2_G0F231"
        sql &= ",tb2.G0F232 as tb2_G0F232"
        sql &= ",tb2.G0F233 as tb2_G0F233"
        sql &= ",tb2.G0F234 as tb2_G0F234"
        sql &= ",tb2.G0F235 as tb2_G0F235"
        sql &= ",tb2.G0F236 as tb2_G0F236"
        sql &= ",tb2.G0F237 as tb2_G0F237"
        sql &= ",tb2.G0F238 as tb2_G0F238"
        sql &= ",tb2.G0F239 as tb2_G0F239"
        sql &= ",tb2.G0F240 as tb2_G0F240"
        sql &= ",tb2.G0F241 as tb2_G0F241"
        sql &= ",tb2.G0F242 as tb2_G0F242"
        sql &= ",tb2.G0F243 as tb2_G0F243"
        sql &= ",tb2.G0F244 as tb2_G0F244"
        sql &= ",tb2.G0F245 as tb2_G0F245"
        sql &= ",tb2.G0F246 as tb2_G0F246"
        sql &= ",tb2.G0F247 as tb2_G0F247"
        sql &= ",tb2.G0F248 as tb2_G0F248"
        sql &= ",tb2.G0F249 as tb2_G0F249"
        sql &= ",tb2.G0F250 as tb2_G0F250"
        sql &= ",tb2.G0F251 as tb2_G0F251"
        sql &= ",tb2.G0F252 as tb2_G0F252"
        sql &= ",tb2.G0F253 as tb2_G0F253"
        sql &= ",tb2.G0F254 as tb2_G0F254"
        sql &= ",tb2.G0F255 as tb2_G0F255"
        sql &= ",tb2.G0F256 as tb2_G0F256"
        sql &= ",tb2.G0F257 as tb2_G0F257"
        sql &= ",tb2.G0F258 as tb2_G0F258"
        sql &= ",tb2.G0F259 as tb2_G0F259"
        sql &= ",tb2.G0F260 as tb2_G0F260"
        sql &= ",tb2.G0F261 as tb2_G0F261"
        sql &= ",tb2.G0F262 as tb2_G0F262"
        sql &= ",tb2.G0F263 as tb2_G0F263"
        sql &= ",tb2.G0F264 as tb2_G0F264"
        sql &= ",tb2.G0F265 as tb2_G0F265"
        sql &= ",tb2.G0F266 as tb2_G0F266"
        sql &= ",tb2.G0F267 as tb2_G0F267"
        sql &= ",tb2.G0F268 as tb2_G0F268"
        sql &= ",tb2.G0F269 as tb2_G0F269"
        ' Like tb2, the tb3 columns end up set to zero or to locals that hold zero.
        sql &= ",tb3.G0F270 as tb3_G0F270"
        sql &= ",tb3.G0F271 as tb3_G0F271"
        sql &= ",tb3.G0F272 as tb3_G0F272"
        sql &= ",tb3.G0F273 as tb3_G0F273"
        sql &= ",tb3.G0F274 as tb3_G0F274"
        sql &= ",tb3.G0F275 as tb3_G0F275"
        sql &= ",tb3.G0F276 as tb3_G0F276"
        sql &= ",tb3.G0F277 as tb3_G0F277"
        sql &= ",tb3.G0F278 as tb3_G0F278"
        sql &= ",tb3.G0F279 as tb3_G0F279"
        sql &= ",tb3.G0F280 as tb3_G0F280"
        sql &= ",tb3.G0F281 as tb3_G0F281"
        sql &= ",tb3.G0F282 as tb3_G0F282"
        sql &= ",tb3.G0F283 as tb3_G0F283"
        sql &= ",tb3.G0F284 as tb3_G0F284"
        sql &= ",tb3.G0F285 as tb3_G0F285"
        sql &= ",tb3.G0F286 as tb3_G0F286"
        sql &= ",tb3.G0F287 as tb3_G0F287"
        sql &= ",tb3.G0F288 as tb3_G0F288"
        sql &= ",tb3.G0F289 as tb3_G0F289"
        sql &= ",tb3.G0F290 as tb3_G0F290"
        sql &= ",tb3.G0F291 as tb3_G0F291"
        sql &= ",tb3.G0F292 as tb3_G0F292"
        sql &= ",tb3.G0F293 as tb3_G0F293"
        sql &= ",tb3.G0F294 as tb3_G0F294"
        sql &= ",tb3.G0F295 as tb3_G0F295"
        sql &= ",tb3.G0F296 as tb3_G0F296"
        sql &= ",tb3.G0F297 as tb3_G0F297"
        sql &= ",tb3.G0F298 as tb3_G0F298"
        sql &= ",tb3.G0F299 as tb3_G0F299"
        sql &= ",tb3.G0F300 as tb3_G0F300"
        sql &= ",tb3.G0F301 as tb3_G0F301"
        sql &= ",tb3.G0F302 as tb3_G0F302"
        sql &= ",tb3.G0F303 as tb3_G0F303"
        sql &= ",tb3.G0F304 as tb3_G0F304"
        sql &= ",tb3.G0F305 as tb3_G0F305"
        sql &= ",tb3.G0F306 as tb3_G0F306"
        sql &= ",tb3.G0F307 as tb3_G0F307"
        sql &= ",tb3.G0F308 as tb3_G0F308"
        sql &= ",tb3.G0F309 as tb3_G0F309"
        sql &= ",tb3.G0F310 as tb3_G0F310"
        sql &= ",tb3.G0F311 as tb3_G0F311"
        sql &= ",tb3.G0F312 as tb3_G0F312"
        sql &= ",tb3.G0F313 as tb3_G0F313"
        sql &= ",tb3.G0F314 as tb3_G0F314"
        sql &= ",tb3.G0F315 as tb3_G0F315"
        sql &= ",tb3.G0F316 as tb3_G0F316"
        sql &= ",tb3.G0F317 as tb3_G0F317"
        sql &= ",tb3.G0F318 as tb3_G0F318"
        sql &= ",tb3.G0F319 as tb3_G0F319"
        sql &= ",tb3.G0F320 as tb3_G0F320"
        sql &= ",tb3.G0F321 as tb3_G0F321"
        sql &= ",tb3.G0F322 as tb3_G0F322"
        sql &= ",tb3.G0F323 as tb3_G0F323"
        ' The tb4 columns feed their own recalculation, which follows the same
        ' difference-and-total pattern as tb1.
        sql &= ",tb4.G0F324 as tb4_G0F324"
        sql &= ",tb4.G0F325 as tb4_G0F325"
        sql &= ",tb4.G0F326 as tb4_G0F326"
        sql &= ",tb4.G0F327 as tb4_G0F327"
        sql &= ",tb4.G0F328 as tb4_G0F328"
        sql &= ",tb4.G0F329 as tb4_G0F329"
        sql &= ",tb4.G0F330 as tb4_G0F330"
        sql &= ",tb4.G0F331 as tb4_G0F331"
        sql &= ",tb4.G0F332 as tb4_G0F332"
        sql &= ",tb4.G0F333 as tb4_G0F333"
        sql &= ",tb4.G0F334 as tb4_G0F334"
        sql &= ",tb4.G0F335 as tb4_G0F335"
        sql &= ",tb4.G0F336 as tb4_G0F336"
        sql &= ",tb4.G0F337 as tb4_G0F337"
        sql &= ",tb4.G0F338 as tb4_G0F338"
        sql &= ",tb4.G0F339 as tb4_G0F339"
        sql &= ",tb4.G0F340 as tb4_G0F340"
        sql &= ",tb4.G0F341 as tb4_G0F341"
        sql &= ",tb4.G0F342 as tb4_G0F342"
        sql &= ",tb4.G0F343 as tb4_G0F343"
        sql &= ",tb4.G0F344 as tb4_G0F344"
        sql &= ",tb4.G0F345 as tb4_G0F345"
        sql &= ",tb4.G0F346 as tb4_G0F346"
        sql &= ",tb4.G0F347 as tb4_G0F347"
        sql &= ",tb4.G0F348 as tb4_G0F348"
        sql &= ",tb4.G0F349 as tb4_G0F349"
        sql &= ",tb4.G0F350 as tb4_G0F350"
        sql &= ",tb4.G0F351 as tb4_G0F351"
        sql &= ",tb4.G0F352 as tb4_G0F352"
        sql &= ",tb4.G0F353 as tb4_G0F353"
        sql &= ",tb4.G0F354 as tb4_G0F354"
        sql &= ",tb4.G0F355 as tb4_G0F355"
        sql &= ",tb4.G0F356 as tb4_G0F356"
        sql &= ",tb4.G0F357 as tb4_G0F357"
        sql &= ",tb4.G0F358 as tb4_G0F358"
        sql &= ",tb4.G0F359 as tb4_G0F359"
        sql &= ",tb4.G0F360 as tb4_G0F360"
        sql &= ",tb4.G0F361 as tb4_G0F361"
        sql &= ",tb4.G0F362 as tb4_G0F362"
        sql &= ",tb4.G0F363 as tb4_G0F363"
        sql &= ",tb4.G0F364 as tb4_G0F364"
        sql &= ",tb4.G0F365 as tb4_G0F365"
        sql &= ",tb4.G0F366 as tb4_G0F366"
        sql &= ",tb4.G0F367 as tb4_G0F367"
        sql &= ",tb4.G0F368 as tb4_G0F368"
        sql &= ",tb4.G0F369 as tb4_G0F369"
        sql &= ",tb4.G0F370 as tb4_G0F370"
        sql &= ",tb4.G0F371 as tb4_G0F371"
        sql &= ",tb4.G0F372 as tb4_G0F372"
        sql &= ",tb4.G0F373 as tb4_G0F373"
        sql &= ",tb4.G0F374 as tb4_G0F374"
        sql &= ",tb4.G0F375 as tb4_G0F375"
        sql &= ",tb4.G0F376 as tb4_G0F376"
        sql &= ",tb4.G0F377 as tb4_G0F377"
        ' In this group, G0F566 through G0F569 sit between the lower-numbered columns, and they
        ' are added into the G0F455 and G0F467 totals.
        sql &= ",tb4.G0F450 as tb4_G0F450"
        sql &= ",tb4.G0F451 as tb4_G0F451"
        sql &= ",tb4.G0F452 as tb4_G0F452"
        sql &= ",tb4.G0F453 as tb4_G0F453"
        sql &= ",tb4.G0F566 as tb4_G0F566"
        sql &= ",tb4.G0F454 as tb4_G0F454"
        sql &= ",tb4.G0F567 as tb4_G0F567"
        sql &= ",tb4.G0F455 as tb4_G0F455"
        sql &= ",tb4.G0F456 as tb4_G0F456"
        sql &= ",tb4.G0F457 as tb4_G0F457"
        sql &= ",tb4.G0F458 as tb4_G0F458"
        sql &= ",tb4.G0F459 as tb4_G0F459"
        sql &= ",tb4.G0F460 as tb4_G0F460"
        sql &= ",tb4.G0F461 as tb4_G0F461"
        sql &= ",tb4.G0F462 as tb4_G0F462"
        sql &= ",tb4.G0F463 as tb4_G0F463"
        sql &= ",tb4.G0F464 as tb4_G0F464"
        sql &= ",tb4.G0F465 as tb4_G0F465"
        sql &= ",tb4.G0F568 as tb4_G0F568"
        sql &= ",tb4.G0F466 as tb4_G0F466"
        sql &= ",tb4.G0F569 as tb4_G0F569"
        sql &= ",tb4.G0F467 as tb4_G0F467"
        ' The tb5 columns feed both the tb1 totals and the four remainders written back to
        ' GETUF05.
        sql &= ",tb5.G0F540 as tb5_G0F540"
        sql &= ",tb5.G0F541 as tb5_G0F541"
        sql &= ",tb5.G0F542 as tb5_G0F542"
        sql &= ",tb5.G0F543 as tb5_G0F543"
        sql &= ",tb5.G0F544 as tb5_G0F544"
        sql &= ",tb5.G0F545 as tb5_G0F545"
        sql &= ",tb5.G0F546 as tb5_G0F546"
        sql &= ",tb5.G0F547 as tb5_G0F547"
        sql &= ",tb5.G0F548 as tb5_G0F548"
        sql &= ",tb5.G0F549 as tb5_G0F549"
        sql &= ",tb5.G0F550 as tb5_G0F550"
        sql &= ",tb5.G0F551 as tb5_G0F551"
        sql &= ",tb5.G0F552 as tb5_G0F552"
        sql &= ",tb5.G0F553 as tb5_G0F553"
        sql &= ",tb5.G0F554 as tb5_G0F554"
        sql &= ",tb5.G0F555 as tb5_G0F555"
        sql &= ",tb5.G0F556 as tb5_G0F556"
        sql &= ",tb5.G0F557 as tb5_G0F557"
        sql &= ",tb5.G0F558 as tb5_G0F558"
        sql &= ",tb5.G0F559 as tb5_G0F559"
        sql &= ",tb5.G0F560 as tb5_G0F560"
        sql &= ",tb5.G0F561 as tb5_G0F561"
        sql &= ",tb5.G0F562 as tb5_G0F562"
        sql &= ",tb5.G0F563 as tb5_G0F563"
        sql &= ",tb5.G0F564 as tb5_G0F564"
        sql &= ",tb5.G0F565 as tb5_G0F565"
        sql &= ",tb5.G0F570 as tb5_G0F570"
        sql &= ",tb5.G0F571 as tb5_G0F571"

        ' GETUF0 is the driving table; the other four are matched to it row by row.
        sql &= " from GETUF0 as tb1"
        ' Each join requires the same TCD, HCD and TUKI. Because these are inner joins, a GETUF0
        ' row with no partner in any one of the four tables is skipped entirely, and a duplicate
        ' partner would produce an extra joined row, so the same tb1 row would be updated again.
        sql &= " inner join GETUF02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.TUKI =  tb2.TUKI"
        sql &= " inner join GETUF03 as tb3 on tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD and tb1.TUKI =  tb3.TUKI"
        sql &= " inner join GETUF04 as tb4 on tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD and tb1.TUKI =  tb4.TUKI"
        sql &= " inner join GETUF05 as tb5 on tb1.TCD =  tb5.TCD and tb1.HCD =  tb5.HCD and tb1.TUKI =  tb5.TUKI"

        ' TUKI must equal gﾈﾝｹﾞﾂ, since it is used as both ends of the BETWEEN, and must also be
        ' on or after the fixed lower bound. With gikbn1 = 0, only the row whose HCD equals
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ qualifies. With gikbn1 = 1, every HCD whose 保険者マスタ entry has SEL = 1
        ' qualifies. Any other gikbn1 value matches nothing, so the method updates nothing and
        ' still returns True. HCD is always restricted to 1 through 299.
        sql &= "  where tb1.TUKI >= '2008/06/01' and tb1.TUKI between '" & gﾈﾝｹﾞﾂ & "' and '" & gﾈﾝｹﾞﾂ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and ((tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " and " & gikbn1.ToString() & " = 0) or ((select SEL from 保険者マスタ where TCD = tb1.TCD and HCD = tb1.HCD) = 1 and " & gikbn1.ToString & " = 1)) and tb1.HCD between 001 and 299;"

        ' The reader is opened here and stays open while the per-row UPDATEs are sent through
        ' db.ExecuteSql.
        Try
            ' The returned OdbcDataReader is owned by this method and released in the Finally
            ' block.
            dr = db.ExecuteSql2(sql)
            ' With no matching rows, the loop is skipped and the method still reports success.
            If dr.HasRows = True Then
                ' One string variable is reused for each of the five UPDATE statements in turn,
                ' and it is rebuilt from scratch before each one.
                Dim sql2 As String
                'tb1の更新
                While dr.Read
                    ' Each amount is converted directly to Decimal. A NULL in any of these columns
                    ' makes the conversion throw, and the Catch below rewraps that exception,
                    ' stopping the loop at that row.
                    Dim tb1_G0F001 As Decimal = dr("tb1_G0F001")
                    Dim tb1_G0F002 As Decimal = dr("tb1_G0F002")
                    Dim tb1_G0F003 As Decimal = dr("tb1_G0F003")
                    ' G0F005 is not read from the row; it is fixed at zero, written back as zero,
                    ' and subtracted as zero in the G0F004 remainder.
                    Dim tb1_G0F005 As Decimal = 0
                    Dim tb1_G0F006 As Decimal = dr("tb1_G0F006")
                    Dim tb1_G0F212 As Decimal = dr("tb1_G0F212")
                    Dim tb1_G0F213 As Decimal = dr("tb1_G0F213")
                    ' Like G0F005, G0F215 is forced to zero, both in the stored value and in the
                    ' G0F214 remainder.
                    Dim tb1_G0F215 As Decimal = 0
                    Dim tb1_G0F216 As Decimal = dr("tb1_G0F216")
                    Dim tb1_G0F109 As Decimal = dr("tb1_G0F109")
                    Dim tb1_G0F110 As Decimal = dr("tb1_G0F110")
                    Dim tb1_G0F113 As Decimal = dr("tb1_G0F113")
                    Dim tb1_G0F007 As Decimal = dr("tb1_G0F007")
                    Dim tb1_G0F008 As Decimal = dr("tb1_G0F008")
                    Dim tb1_G0F009 As Decimal = dr("tb1_G0F009")
                    Dim tb1_G0F012 As Decimal = dr("tb1_G0F012")
                    ' The tb5 amounts come in groups of columns; the first three columns of each
                    ' group feed the tb1 totals, and the remainders are written back to GETUF05.
                    Dim tb5_G0F540 As Decimal = dr("tb5_G0F540")
                    Dim tb5_G0F541 As Decimal = dr("tb5_G0F541")
                    Dim tb5_G0F542 As Decimal = dr("tb5_G0F542")
                    Dim tb5_G0F544 As Decimal = dr("tb5_G0F544")
                    Dim tb5_G0F545 As Decimal = dr("tb5_G0F545")
                    Dim tb5_G0F546 As Decimal = dr("tb5_G0F546")
                    Dim tb5_G0F547 As Decimal = dr("tb5_G0F547")
                    Dim tb5_G0F549 As Decimal = dr("tb5_G0F549")
                    Dim tb5_G0F550 As Decimal = dr("tb5_G0F550")
                    Dim tb5_G0F551 As Decimal = dr("tb5_G0F551")
                    Dim tb5_G0F552 As Decimal = dr("tb5_G0F552")
                    Dim tb5_G0F554 As Decimal = dr("tb5_G0F554")
                    Dim tb5_G0F555 As Decimal = dr("tb5_G0F555")
                    Dim tb5_G0F556 As Decimal = dr("tb5_G0F556")
                    Dim tb5_G0F557 As Decimal = dr("tb5_G0F557")
                    Dim tb5_G0F559 As Decimal = dr("tb5_G0F559")
                    Dim tb1_G0F013 As Decimal = dr("tb1_G0F013")
                    Dim tb1_G0F014 As Decimal = dr("tb1_G0F014")
                    Dim tb1_G0F015 As Decimal = dr("tb1_G0F015")
                    Dim tb1_G0F018 As Decimal = dr("tb1_G0F018")
                    Dim tb1_G0F177 As Decimal = dr("tb1_G0F177")
                    Dim tb1_G0F178 As Decimal = dr("tb1_G0F178")
                    Dim tb1_G0F182 As Decimal = dr("tb1_G0F182")
                    Dim tb1_G0F114 As Decimal = dr("tb1_G0F114")
                    Dim tb1_G0F115 As Decimal = dr("tb1_G0F115")
                    Dim tb1_G0F116 As Decimal = dr("tb1_G0F116")
                    Dim tb1_G0F119 As Decimal = dr("tb1_G0F119")
                    ' These locals are never changed, so the tb2 columns they are written to
                    ' always receive zero.
                    Dim t218 As Decimal = 0
                    Dim t219 As Decimal = 0
                    Dim t221 As Decimal = 0
                    Dim t222 As Decimal = 0
                    Dim t224 As Decimal = 0
                    Dim t225 As Decimal = 0
                    Dim t227 As Decimal = 0
                    Dim t228 As Decimal = 0
                    ' These locals likewise stay zero, so the matching tb3 columns are always
                    ' cleared.
                    Dim t272 As Decimal = 0
                    Dim t273 As Decimal = 0
                    Dim t275 As Decimal = 0
                    Dim t276 As Decimal = 0
                    Dim t278 As Decimal = 0
                    Dim t279 As Decimal = 0
                    Dim t281 As Decimal = 0
                    Dim t282 As Decimal = 0
                    ' These are the tb4 inputs to the GETUF04 remainders and totals; the remainder
                    ' targets themselves are not read.
                    Dim tb4_G0F325 As Decimal = dr("tb4_G0F325")
                    Dim tb4_G0F326 As Decimal = dr("tb4_G0F326")
                    Dim tb4_G0F327 As Decimal = dr("tb4_G0F327")
                    ' t329 is zero, so G0F329 is written as zero and drops out of the G0F328
                    ' remainder.
                    Dim t329 As Decimal = 0
                    Dim tb4_G0F330 As Decimal = dr("tb4_G0F330")
                    Dim tb4_G0F332 As Decimal = dr("tb4_G0F332")
                    Dim tb4_G0F333 As Decimal = dr("tb4_G0F333")
                    ' t335 is zero, so G0F335 is written as zero and drops out of the G0F334
                    ' remainder.
                    Dim t335 As Decimal = 0
                    Dim tb4_G0F336 As Decimal = dr("tb4_G0F336")
                    Dim tb4_G0F337 As Decimal = dr("tb4_G0F337")
                    Dim tb4_G0F338 As Decimal = dr("tb4_G0F338")
                    Dim tb4_G0F341 As Decimal = dr("tb4_G0F341")
                    Dim tb4_G0F354 As Decimal = dr("tb4_G0F354")
                    Dim tb4_G0F355 As Decimal = dr("tb4_G0F355")
                    Dim tb4_G0F356 As Decimal = dr("tb4_G0F356")
                    Dim tb4_G0F359 As Decimal = dr("tb4_G0F359")
                    Dim tb4_G0F361 As Decimal = dr("tb4_G0F361")
                    Dim tb4_G0F362 As Decimal = dr("tb4_G0F362")
                    Dim tb4_G0F365 As Decimal = dr("tb4_G0F365")
                    Dim tb4_G0F366 As Decimal = dr("tb4_G0F366")
                    Dim tb4_G0F367 As Decimal = dr("tb4_G0F367")
                    Dim tb4_G0F368 As Decimal = dr("tb4_G0F368")
                    Dim tb4_G0F371 As Decimal = dr("tb4_G0F371")
                    ' These seven tb1 and tb5 values are summed into G0F036 only.
                    Dim tb1_G0F031 As Decimal = dr("tb1_G0F031")
                    Dim tb1_G0F032 As Decimal = dr("tb1_G0F032")
                    Dim tb1_G0F033 As Decimal = dr("tb1_G0F033")
                    Dim tb1_G0F034 As Decimal = dr("tb1_G0F034")
                    Dim tb5_G0F560 As Decimal = dr("tb5_G0F560")
                    Dim tb1_G0F035 As Decimal = dr("tb1_G0F035")
                    Dim tb5_G0F561 As Decimal = dr("tb5_G0F561")
                    ' These seven values are summed into G0F048 only.
                    Dim tb1_G0F043 As Decimal = dr("tb1_G0F043")
                    Dim tb1_G0F044 As Decimal = dr("tb1_G0F044")
                    Dim tb1_G0F045 As Decimal = dr("tb1_G0F045")
                    Dim tb1_G0F046 As Decimal = dr("tb1_G0F046")
                    Dim tb5_G0F563 As Decimal = dr("tb5_G0F563")
                    Dim tb1_G0F047 As Decimal = dr("tb1_G0F047")
                    Dim tb5_G0F564 As Decimal = dr("tb5_G0F564")
                    ' These are the seven addends of G0F455.
                    Dim tb4_G0F450 As Decimal = dr("tb4_G0F450")
                    Dim tb4_G0F451 As Decimal = dr("tb4_G0F451")
                    Dim tb4_G0F452 As Decimal = dr("tb4_G0F452")
                    Dim tb4_G0F453 As Decimal = dr("tb4_G0F453")
                    Dim tb4_G0F566 As Decimal = dr("tb4_G0F566")
                    Dim tb4_G0F454 As Decimal = dr("tb4_G0F454")
                    Dim tb4_G0F567 As Decimal = dr("tb4_G0F567")
                    ' These are the seven addends of G0F467.
                    Dim tb4_G0F462 As Decimal = dr("tb4_G0F462")
                    Dim tb4_G0F463 As Decimal = dr("tb4_G0F463")
                    Dim tb4_G0F464 As Decimal = dr("tb4_G0F464")
                    Dim tb4_G0F465 As Decimal = dr("tb4_G0F465")
                    Dim tb4_G0F568 As Decimal = dr("tb4_G0F568")
                    Dim tb4_G0F466 As Decimal = dr("tb4_G0F466")
                    Dim tb4_G0F569 As Decimal = dr("tb4_G0F569")
                    ' Because G0F005 is zero, this is G0F002 - G0F003 - G0F006. For example, with
                    ' 1000, 300 and 200 the result is 500, which is written to G0F004.
                    Dim t469 As Decimal = tb1_G0F002 - tb1_G0F003 - tb1_G0F005 - tb1_G0F006
                    ' This remainder has no positive term, so it is the negation of G0F110 plus
                    ' G0F113. For example, 40 and 10 give -50, which is written to G0F111.
                    Dim t470 As Decimal = 0 - tb1_G0F110 - tb1_G0F113
                    ' This is the first of six three-term remainders, each in the form first -
                    ' second - third.
                    Dim t471 As Decimal = tb1_G0F008 - tb1_G0F009 - tb1_G0F012
                    ' t472 through t475 each take one tb5 group in the form second - third - fifth
                    ' column, and they are written back to GETUF05.
                    Dim t472 As Decimal = tb5_G0F541 - tb5_G0F542 - tb5_G0F544
                    Dim t473 As Decimal = tb5_G0F546 - tb5_G0F547 - tb5_G0F549
                    Dim t474 As Decimal = tb5_G0F551 - tb5_G0F552 - tb5_G0F554
                    Dim t475 As Decimal = tb5_G0F556 - tb5_G0F557 - tb5_G0F559
                    ' This remainder comes from the second tb1 group, G0F014 - G0F015 - G0F018,
                    ' and is written to G0F016.
                    Dim t476 As Decimal = tb1_G0F014 - tb1_G0F015 - tb1_G0F018
                    ' t477, t478, t479 and t481 sum the same six groups column by column: the
                    ' first, second, third and last inputs of the six remainders.
                    Dim t477 As Decimal = tb1_G0F007 + tb1_G0F013 + tb5_G0F540 + tb5_G0F545 + tb5_G0F550 + tb5_G0F555
                    Dim t478 As Decimal = tb1_G0F008 + tb1_G0F014 + tb5_G0F541 + tb5_G0F546 + tb5_G0F551 + tb5_G0F556
                    Dim t479 As Decimal = tb1_G0F009 + tb1_G0F015 + tb5_G0F542 + tb5_G0F547 + tb5_G0F552 + tb5_G0F557
                    ' Because each remainder is second - third - last of its group, t480 equals
                    ' t478 - t479 - t481. For example, with t478 = 900, t479 = 300 and t481 = 100,
                    ' t480 is 500.
                    Dim t480 As Decimal = t471 + t476 + t472 + t473 + t474 + t475
                    ' This is the column-wise sum of the subtracted amounts, and it is written to
                    ' G0F024.
                    Dim t481 As Decimal = tb1_G0F012 + tb1_G0F018 + tb5_G0F544 + tb5_G0F549 + tb5_G0F554 + tb5_G0F559
                    ' This is the last tb1 remainder, G0F115 - G0F116 - G0F119, written to G0F117.
                    Dim t482 As Decimal = tb1_G0F115 - tb1_G0F116 - tb1_G0F119
                    ' With t329 zero, this is G0F326 - G0F327 - G0F330. For example, 800 - 200 -
                    ' 100 gives 500, which is written to G0F328.
                    Dim t483 As Decimal = tb4_G0F326 - tb4_G0F327 - t329 - tb4_G0F330
                    ' Like t470, this remainder has no positive term, so it is the negation of
                    ' G0F338 plus G0F341.
                    Dim t484 As Decimal = 0 - tb4_G0F338 - tb4_G0F341
                    ' This is G0F355 - G0F356 - G0F359, written to G0F357.
                    Dim t485 As Decimal = tb4_G0F355 - tb4_G0F356 - tb4_G0F359
                    ' This is G0F367 - G0F368 - G0F371, written to G0F369.
                    Dim t486 As Decimal = tb4_G0F367 - tb4_G0F368 - tb4_G0F371
                    ' A NULL message becomes an empty string, so the UPDATE writes '' rather than
                    ' NULL. The messages are otherwise written back unchanged.
                    Dim MSG101 As String = If(IsDBNull(dr("tb1_MSG101")), "", dr("tb1_MSG101"))
                    Dim MSG102 As String = If(IsDBNull(dr("tb1_MSG102")), "", dr("tb1_MSG102"))
                    Dim MSG103 As String = If(IsDBNull(dr("tb1_MSG103")), "", dr("tb1_MSG103"))
                    ' Arithmetic binds tighter than &, so each expression appended below is
                    ' computed as a Decimal before it is turned into text. For example, "x = " & a
                    ' - b yields the difference, not a concatenation error.
                    sql2 = "UPDATE GETUF0 SET "
                    ' Several columns in this statement are written as a literal zero regardless
                    ' of their stored value.
                    sql2 &= " G0F108 =  " & 0
                    sql2 &= ",G0F004 =  " & t469
                    sql2 &= ",G0F172 =  " & 0
                    sql2 &= ",G0F005 =  " & tb1_G0F005
                    ' This is G0F212 - G0F213 - G0F216, since G0F215 is zero. For example, 500 -
                    ' 100 - 50 gives 350.
                    sql2 &= ",G0F214 =  " & tb1_G0F212 - tb1_G0F213 - tb1_G0F215 - tb1_G0F216
                    sql2 &= ",G0F215 =  " & tb1_G0F215
                    sql2 &= ",G0F111 =  " & t470
                    sql2 &= ",G0F112 =  " & 0
                    sql2 &= ",G0F010 =  " & t471
                    sql2 &= ",G0F173 =  " & 0
                    sql2 &= ",G0F011 =  " & 0
                    sql2 &= ",G0F016 =  " & t476
                    sql2 &= ",G0F017 =  " & 0
                    sql2 &= ",G0F019 =  " & t477
                    sql2 &= ",G0F020 =  " & t478
                    sql2 &= ",G0F021 =  " & t479
                    sql2 &= ",G0F022 =  " & t480
                    sql2 &= ",G0F174 =  " & 0
                    sql2 &= ",G0F023 =  " & 0
                    sql2 &= ",G0F024 =  " & t481
                    sql2 &= ",G0F177 =  " & tb1_G0F177
                    sql2 &= ",G0F178 =  " & tb1_G0F178
                    ' This is G0F177 - G0F178 - G0F182; the three inputs are written back
                    ' unchanged alongside it.
                    sql2 &= ",G0F179 =  " & tb1_G0F177 - tb1_G0F178 - tb1_G0F182
                    sql2 &= ",G0F180 =  " & 0
                    sql2 &= ",G0F181 =  " & 0
                    sql2 &= ",G0F182 =  " & tb1_G0F182
                    sql2 &= ",G0F117 =  " & t482
                    sql2 &= ",G0F118 =  " & 0
                    ' Columns G0F025, G0F026, G0F027 and G0F030 total the first, second, third and
                    ' last inputs across all the tb1 and tb5 groups. For example, G0F001 = 100,
                    ' G0F109 = 20, t477 = 300 and G0F114 = 10 give 430.
                    sql2 &= ",G0F025 =  " & tb1_G0F001 + tb1_G0F109 + t477 + tb1_G0F114
                    sql2 &= ",G0F026 =  " & tb1_G0F002 + t478 + tb1_G0F115
                    sql2 &= ",G0F027 =  " & tb1_G0F003 + tb1_G0F110 + t479 + tb1_G0F116
                    ' Given how G0F026, G0F027 and G0F030 are built, and because G0F005 is zero,
                    ' this equals G0F026 - G0F027 - G0F030. This stays true only while all four
                    ' are computed from the same inputs.
                    sql2 &= ",G0F028 =  " & t469 + t470 + t480 + t482
                    sql2 &= ",G0F175 =  " & 0
                    sql2 &= ",G0F029 =  " & 0
                    sql2 &= ",G0F030 =  " & tb1_G0F006 + tb1_G0F113 + t481 + tb1_G0F119
                    ' These seven amounts are added and nothing is subtracted; the six columns
                    ' that follow are then set to zero.
                    sql2 &= ",G0F036 =  " & tb1_G0F031 + tb1_G0F032 + tb1_G0F033 + tb1_G0F034 + tb1_G0F035 + tb5_G0F560 + tb5_G0F561
                    sql2 &= ",G0F037 =  " & 0
                    sql2 &= ",G0F038 =  " & 0
                    sql2 &= ",G0F039 =  " & 0
                    sql2 &= ",G0F040 =  " & 0
                    sql2 &= ",G0F041 =  " & 0
                    sql2 &= ",G0F042 =  " & 0
                    ' This is a seven-term sum like G0F036, built from the G0F043 through G0F047
                    ' group plus two tb5 columns.
                    sql2 &= ",G0F048 =  " & tb1_G0F043 + tb1_G0F044 + tb1_G0F045 + tb1_G0F046 + tb1_G0F047 + tb5_G0F563 + tb5_G0F564
                    ' Single quotes are doubled so that a quote inside a message cannot end the
                    ' SQL string literal early.
                    sql2 &= ",MSG101 =  '" & MSG101.Replace("'", "''") & "'"
                    sql2 &= ",MSG102 =  '" & MSG102.Replace("'", "''") & "'"
                    sql2 &= ",MSG103 =  '" & MSG103.Replace("'", "''") & "'"
                    ' Only the GETUF0 row that produced this joined row is updated, chosen by its
                    ' own PKSEQ.
                    sql2 += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
                    ' Each statement is sent immediately, so the GETUF0 row is written before its
                    ' companion rows in the other tables.
                    db.ExecuteSql(sql2)
                    'tb2の更新
                    sql2 = "UPDATE GETUF02 SET "
                    ' Every column set here is either a literal zero or a local that holds zero.
                    sql2 &= " G0F210 =  " & 0
                    sql2 &= ",G0F217 =  " & 0
                    sql2 &= ",G0F218 =  " & t218
                    sql2 &= ",G0F219 =  " & t219
                    sql2 &= ",G0F220 =  " & 0
                    sql2 &= ",G0F221 =  " & t221
                    sql2 &= ",G0F222 =  " & t222
                    sql2 &= ",G0F223 =  " & 0
                    sql2 &= ",G0F224 =  " & t224
                    sql2 &= ",G0F225 =  " & t225
                    sql2 &= ",G0F226 =  " & 0
                    sql2 &= ",G0F227 =  " & t227
                    sql2 &= ",G0F228 =  " & t228
                    sql2 &= ",G0F229 =  " & 0
                    sql2 &= ",G0F230 =  " & 0
                    sql2 &= ",G0F231 =  " & 0
                    sql2 &= ",G0F232 =  " & 0
                    sql2 &= ",G0F233 =  " & 0
                    sql2 &= ",G0F234 =  " & 0
                    sql2 &= ",G0F235 =  " & 0
                    sql2 &= ",G0F236 =  " & 0
                    sql2 &= ",G0F237 =  " & 0
                    sql2 &= ",G0F238 =  " & 0
                    sql2 &= ",G0F239 =  " & 0
                    sql2 &= ",G0F240 =  " & 0
                    sql2 &= ",G0F241 =  " & 0
                    sql2 &= ",G0F242 =  " & 0
                    sql2 &= ",G0F243 =  " & 0
                    sql2 &= ",G0F244 =  " & 0
                    sql2 &= ",G0F245 =  " & 0
                    sql2 &= ",G0F246 =  " & 0
                    sql2 &= ",G0F247 =  " & 0
                    sql2 &= ",G0F248 =  " & 0
                    sql2 &= ",G0F249 =  " & 0
                    sql2 &= ",G0F250 =  " & 0
                    sql2 &= ",G0F251 =  " & 0
                    sql2 &= ",G0F252 =  " & 0
                    sql2 &= ",G0F253 =  " & 0
                    sql2 &= ",G0F254 =  " & 0
                    sql2 &= ",G0F255 =  " & 0
                    sql2 &= ",G0F256 =  " & 0
                    sql2 &= ",G0F257 =  " & 0
                    sql2 &= ",G0F258 =  " & 0
                    sql2 &= ",G0F259 =  " & 0
                    sql2 &= ",G0F260 =  " & 0
                    sql2 &= ",G0F261 =  " & 0
                    sql2 &= ",G0F262 =  " & 0
                    sql2 &= ",G0F263 =  " & 0
                    sql2 &= ",G0F264 =  " & 0
                    sql2 &= ",G0F265 =  " & 0
                    sql2 &= ",G0F266 =  " & 0
                    sql2 &= ",G0F267 =  " & 0
                    sql2 &= ",G0F268 =  " & 0
                    sql2 &= ",G0F269 =  " & 0
                    ' The tb2 key from the same joined row ties this update to the matching TCD,
                    ' HCD and TUKI.
                    sql2 += " where PKSEQ = " & dr("tb2_PKSEQ") & ";"
                    db.ExecuteSql(sql2)
                    'tb3の更新
                    sql2 = "UPDATE GETUF03 SET "
                    ' As with GETUF02, every column written here ends up zero.
                    sql2 &= " G0F270 =  " & 0
                    sql2 &= ",G0F271 =  " & 0
                    sql2 &= ",G0F272 =  " & t272
                    sql2 &= ",G0F273 =  " & t273
                    sql2 &= ",G0F274 =  " & 0
                    sql2 &= ",G0F275 =  " & t275
                    sql2 &= ",G0F276 =  " & t276
                    sql2 &= ",G0F277 =  " & 0
                    sql2 &= ",G0F278 =  " & t278
                    sql2 &= ",G0F279 =  " & t279
                    sql2 &= ",G0F280 =  " & 0
                    sql2 &= ",G0F281 =  " & t281
                    sql2 &= ",G0F282 =  " & t282
                    sql2 &= ",G0F283 =  " & 0
                    sql2 &= ",G0F284 =  " & 0
                    sql2 &= ",G0F285 =  " & 0
                    sql2 &= ",G0F286 =  " & 0
                    sql2 &= ",G0F287 =  " & 0
                    sql2 &= ",G0F288 =  " & 0
                    sql2 &= ",G0F289 =  " & 0
                    sql2 &= ",G0F290 =  " & 0
                    sql2 &= ",G0F291 =  " & 0
                    sql2 &= ",G0F292 =  " & 0
                    sql2 &= ",G0F293 =  " & 0
                    sql2 &= ",G0F294 =  " & 0
                    sql2 &= ",G0F295 =  " & 0
                    sql2 &= ",G0F296 =  " & 0
                    sql2 &= ",G0F297 =  " & 0
                    sql2 &= ",G0F298 =  " & 0
                    sql2 &= ",G0F299 =  " & 0
                    sql2 &= ",G0F300 =  " & 0
                    sql2 &= ",G0F301 =  " & 0
                    sql2 &= ",G0F302 =  " & 0
                    sql2 &= ",G0F303 =  " & 0
                    sql2 &= ",G0F304 =  " & 0
                    sql2 &= ",G0F305 =  " & 0
                    sql2 &= ",G0F306 =  " & 0
                    sql2 &= ",G0F307 =  " & 0
                    sql2 &= ",G0F308 =  " & 0
                    sql2 &= ",G0F309 =  " & 0
                    sql2 &= ",G0F310 =  " & 0
                    sql2 &= ",G0F311 =  " & 0
                    sql2 &= ",G0F312 =  " & 0
                    sql2 &= ",G0F313 =  " & 0
                    sql2 &= ",G0F314 =  " & 0
                    sql2 &= ",G0F315 =  " & 0
                    sql2 &= ",G0F316 =  " & 0
                    sql2 &= ",G0F317 =  " & 0
                    sql2 &= ",G0F318 =  " & 0
                    sql2 &= ",G0F319 =  " & 0
                    sql2 &= ",G0F320 =  " & 0
                    sql2 &= ",G0F321 =  " & 0
                    sql2 &= ",G0F322 =  " & 0
                    sql2 &= ",G0F323 =  " & 0
                    ' Only the tb3 row joined to the current GETUF0 row is touched.
                    sql2 += " where PKSEQ = " & dr("tb3_PKSEQ") & ";"
                    db.ExecuteSql(sql2)
                    'tb4の更新
                    sql2 = "UPDATE GETUF04 SET "
                    ' Only the remainder, total and zero columns are written here; the stored
                    ' input columns are left as they are.
                    sql2 &= " G0F324 =  " & 0
                    sql2 &= ",G0F328 =  " & t483
                    sql2 &= ",G0F329 =  " & t329
                    ' With t335 zero, this is G0F332 - G0F333 - G0F336. For example, 600 - 100 -
                    ' 50 gives 450.
                    sql2 &= ",G0F334 =  " & tb4_G0F332 - tb4_G0F333 - t335 - tb4_G0F336
                    sql2 &= ",G0F335 =  " & t335
                    sql2 &= ",G0F339 =  " & t484
                    sql2 &= ",G0F340 =  " & 0
                    sql2 &= ",G0F342 =  " & 0
                    sql2 &= ",G0F343 =  " & 0
                    sql2 &= ",G0F344 =  " & 0
                    sql2 &= ",G0F345 =  " & 0
                    sql2 &= ",G0F346 =  " & 0
                    sql2 &= ",G0F347 =  " & 0
                    sql2 &= ",G0F348 =  " & 0
                    sql2 &= ",G0F349 =  " & 0
                    sql2 &= ",G0F350 =  " & 0
                    sql2 &= ",G0F351 =  " & 0
                    sql2 &= ",G0F352 =  " & 0
                    sql2 &= ",G0F353 =  " & 0
                    sql2 &= ",G0F357 =  " & t485
                    sql2 &= ",G0F358 =  " & 0
                    sql2 &= ",G0F361 =  " & tb4_G0F361
                    sql2 &= ",G0F362 =  " & tb4_G0F362
                    ' This is G0F361 - G0F362 - G0F365; the three inputs are written back
                    ' unchanged.
                    sql2 &= ",G0F363 =  " & tb4_G0F361 - tb4_G0F362 - tb4_G0F365
                    sql2 &= ",G0F364 =  " & 0
                    sql2 &= ",G0F365 =  " & tb4_G0F365
                    sql2 &= ",G0F369 =  " & t486
                    sql2 &= ",G0F370 =  " & 0
                    ' Columns G0F372, G0F373, G0F374 and G0F377 are column-wise totals over the
                    ' four tb4 groups, mirroring the tb1 totals.
                    sql2 &= ",G0F372 =  " & tb4_G0F325 + tb4_G0F337 + tb4_G0F354 + tb4_G0F366
                    sql2 &= ",G0F373 =  " & tb4_G0F326 + tb4_G0F355 + tb4_G0F367
                    sql2 &= ",G0F374 =  " & tb4_G0F327 + tb4_G0F338 + tb4_G0F356 + tb4_G0F368
                    ' With t329 zero, this total of remainders equals G0F373 - G0F374 - G0F377,
                    ' following the same construction as G0F028.
                    sql2 &= ",G0F375 =  " & t483 + t484 + t485 + t486
                    sql2 &= ",G0F376 =  " & 0
                    sql2 &= ",G0F377 =  " & tb4_G0F330 + tb4_G0F341 + tb4_G0F359 + tb4_G0F371
                    ' G0F566 and G0F567 are included in this sum even though they are numbered
                    ' outside the G0F450 to G0F454 range.
                    sql2 &= ",G0F455 =  " & tb4_G0F450 + tb4_G0F451 + tb4_G0F452 + tb4_G0F453 + tb4_G0F454 + tb4_G0F566 + tb4_G0F567
                    sql2 &= ",G0F456 =  " & 0
                    sql2 &= ",G0F457 =  " & 0
                    sql2 &= ",G0F458 =  " & 0
                    sql2 &= ",G0F459 =  " & 0
                    sql2 &= ",G0F460 =  " & 0
                    sql2 &= ",G0F461 =  " & 0
                    ' This is a seven-term sum like G0F455, including G0F568 and G0F569; the six
                    ' columns before it are set to zero.
                    sql2 &= ",G0F467 =  " & tb4_G0F462 + tb4_G0F463 + tb4_G0F464 + tb4_G0F465 + tb4_G0F466 + tb4_G0F568 + tb4_G0F569
                    sql2 += " where PKSEQ = " & dr("tb4_PKSEQ") & ";"
                    db.ExecuteSql(sql2)
                    'tb5の更新
                    sql2 = "UPDATE GETUF05 SET "
                    ' Only the four remainder columns are written; all other tb5 columns keep
                    ' their stored values.
                    sql2 &= " G0F543 =  " & t472
                    sql2 &= ",G0F548 =  " & t473
                    sql2 &= ",G0F553 =  " & t474
                    sql2 &= ",G0F558 =  " & t475
                    ' This update completes the five writes for one joined row before the loop
                    ' reads the next row.
                    sql2 += " where PKSEQ = " & dr("tb5_PKSEQ") & ";"
                    db.ExecuteSql(sql2)
                End While
            End If
            ' This line is reached both after the loop and when there are no rows.
            r = True
        Catch ex As Exception
            ' The method name is added to the message, and the original exception is kept as the
            ' inner exception; updates already sent before the failure are not undone here.
            Throw New Exception("GF0更41 " & ex.Message, ex)
        Finally
            ' This runs on both success and failure, so the reader is released even when an
            ' exception is rethrown.
            If dr IsNot Nothing Then dr.Dispose()
        End Try
        ' This is True on every normal return, since a failure leaves by the Throw above instead.
        Return r
    End Function

End Class
