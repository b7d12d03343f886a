' Recomputes the derived totals of one month's paired rows in GETUB0 and GETUB02 and writes them
' back. The method joins the two tables on NENDO, TUKI, TCD and HCD, filtered by the class-level
' g-prefixed fields and by gikbn1. For each joined row it reads detail columns as Decimal, folds
' them into subtotals and totals, and builds one UPDATE per table keyed by that table's PKSEQ;
' each statement also sets a fixed list of columns to 0. One value is carried between months:
' G0B042 adds this row's G0B044 to what Refer2 returns for the previous month's G0B042. An earlier
' month must therefore already hold its recalculated value before a later month runs, or the
' carried figure will not reflect it. Any failure is rethrown with the method name prefixed, and
' the reader is disposed in every case.
Imports System.Data.Odbc

Partial Public Class ClsKousing

    ''' <summary>
    ''' gikbn1 chooses which HCD rows are touched. 0 limits the query to the single HCD in
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 takes every HCD whose 保険者マスタ row has SEL = 1. Any other value matches no
    ''' row, so nothing is updated and the function still returns True. Because the Catch rethrows
    ''' every failure, no path hands False back to a caller.
    ''' </summary>
    Public Function GB0更111(gikbn1 As Integer) As Boolean
        Dim drGB0 As OdbcDataReader = Nothing
        GB0更111 = False

        ' Each selected column gets a tb1_ or tb2_ alias because both tables share names such as
        ' PKSEQ, and the reader below is indexed by these aliases. A column removed here breaks
        ' its drGB0(...) lookup at run time, not at compile time.
        Dim sql As String = "select "
        sql += " tb1.PKSEQ as tb1_PKSEQ"
        sql += ",tb2.PKSEQ as tb2_PKSEQ"
        sql += ",tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TUKI as tb1_TUKI"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        sql += ",tb1.DIV as tb1_DIV"
        sql += ",tb1.CHKKEY as tb1_CHKKEY"
        sql += ",tb1.G0B170 as tb1_G0B170"
        sql += ",tb1.G0B171 as tb1_G0B171"
        sql += ",tb1.G0B001 as tb1_G0B001"
        sql += ",tb1.G0B172 as tb1_G0B172"
        sql += ",tb1.G0B173 as tb1_G0B173"
        sql += ",tb1.G0B002 as tb1_G0B002"
        sql += ",tb1.G0B003 as tb1_G0B003"
        sql += ",tb1.G0B004 as tb1_G0B004"
        sql += ",tb1.G0B005 as tb1_G0B005"
        sql += ",tb1.G0B006 as tb1_G0B006"
        sql += ",tb1.G0B007 as tb1_G0B007"
        sql += ",tb1.G0B008 as tb1_G0B008"
        sql += ",tb1.G0B009 as tb1_G0B009"
        sql += ",tb1.G0B010 as tb1_G0B010"
        sql += ",tb1.G0B011 as tb1_G0B011"
        sql += ",tb1.G0B012 as tb1_G0B012"
        sql += ",tb1.G0B013 as tb1_G0B013"
        sql += ",tb1.G0B014 as tb1_G0B014"
        sql += ",tb1.G0B147 as tb1_G0B147"
        sql += ",tb1.GYB3_1 as tb1_GYB3_1"
        sql += ",tb1.GYB4_1 as tb1_GYB4_1"
        sql += ",tb1.GYB5_1 as tb1_GYB5_1"
        sql += ",tb1.GYB6_1 as tb1_GYB6_1"
        sql += ",tb1.G0B015 as tb1_G0B015"
        sql += ",tb1.G0B016 as tb1_G0B016"
        sql += ",tb1.G0B017 as tb1_G0B017"
        sql += ",tb1.G0B018 as tb1_G0B018"
        sql += ",tb1.G0B019 as tb1_G0B019"
        sql += ",tb1.G0B020 as tb1_G0B020"
        sql += ",tb1.G0B024 as tb1_G0B024"
        sql += ",tb1.G0B025 as tb1_G0B025"
        sql += ",tb1.G0B205 as tb1_G0B205"
        sql += ",tb1.G0B026 as tb1_G0B026"
        sql += ",tb1.G0B027 as tb1_G0B027"
        sql += ",tb1.G0B028 as tb1_G0B028"
        sql += ",tb1.G0B029 as tb1_G0B029"
        sql += ",tb1.G0B031 as tb1_G0B031"
        sql += ",tb1.G0B032 as tb1_G0B032"
        sql += ",tb1.G0B206 as tb1_G0B206"
        sql += ",tb1.G0B212 as tb1_G0B212"
        sql += ",tb1.G0B213 as tb1_G0B213"
        sql += ",tb1.G0B215 as tb1_G0B215"
        sql += ",tb1.G0B216 as tb1_G0B216"
        sql += ",tb1.GYB3_2 as tb1_GYB3_2"
        sql += ",tb1.G0B191 as tb1_G0B191"
        sql += ",tb1.G0B192 as tb1_G0B192"
        sql += ",tb1.G0B193 as tb1_G0B193"
        sql += ",tb1.G0B194 as tb1_G0B194"
        sql += ",tb1.G0B195 as tb1_G0B195"
        sql += ",tb1.G0B196 as tb1_G0B196"
        sql += ",tb1.G0B197 as tb1_G0B197"
        sql += ",tb1.G0B214 as tb1_G0B214"
        sql += ",tb1.G0B174 as tb1_G0B174"
        sql += ",tb1.G0B175 as tb1_G0B175"
        sql += ",tb1.G0B021 as tb1_G0B021"
        sql += ",tb1.G0B176 as tb1_G0B176"
        sql += ",tb1.G0B177 as tb1_G0B177"
        sql += ",tb1.G0B022 as tb1_G0B022"
        sql += ",tb1.G0B023 as tb1_G0B023"
        sql += ",tb1.G0B030 as tb1_G0B030"
        sql += ",tb1.G0B207 as tb1_G0B207"
        sql += ",tb1.G0B033 as tb1_G0B033"
        sql += ",tb1.G0B208 as tb1_G0B208"
        sql += ",tb1.G0B209 as tb1_G0B209"
        sql += ",tb1.GYB4_2 as tb1_GYB4_2"
        sql += ",tb1.GYB5_2 as tb1_GYB5_2"
        sql += ",tb1.GYB6_2 as tb1_GYB6_2"
        sql += ",tb1.G0B035 as tb1_G0B035"
        sql += ",tb1.G0B037 as tb1_G0B037"
        sql += ",tb1.G0B039 as tb1_G0B039"
        sql += ",tb1.G0B036 as tb1_G0B036"
        sql += ",tb1.G0B038 as tb1_G0B038"
        sql += ",tb1.G0B040 as tb1_G0B040"
        sql += ",tb1.G0B186 as tb1_G0B186"
        sql += ",tb1.G0B187 as tb1_G0B187"
        sql += ",tb1.G0B188 as tb1_G0B188"
        sql += ",tb1.G0B189 as tb1_G0B189"
        sql += ",tb1.G0B190 as tb1_G0B190"
        sql += ",tb1.G0B210 as tb1_G0B210"
        sql += ",tb1.G0B211 as tb1_G0B211"
        sql += ",tb1.G0B034 as tb1_G0B034"
        sql += ",tb1.G0B148 as tb1_G0B148"
        sql += ",tb1.G0B198 as tb1_G0B198"
        sql += ",tb1.G0B045 as tb1_G0B045"
        sql += ",tb1.G0B046 as tb1_G0B046"
        sql += ",tb1.G0B047 as tb1_G0B047"
        sql += ",tb1.G0B048 as tb1_G0B048"
        sql += ",tb1.G0B049 as tb1_G0B049"
        sql += ",tb1.G0B151 as tb1_G0B151"
        sql += ",tb1.G0B153 as tb1_G0B153"
        sql += ",tb1.G0B051 as tb1_G0B051"
        sql += ",tb1.G0B052 as tb1_G0B052"
        sql += ",tb1.G0B053 as tb1_G0B053"
        sql += ",tb1.G0B054 as tb1_G0B054"
        sql += ",tb1.G0B055 as tb1_G0B055"
        sql += ",tb1.G0B056 as tb1_G0B056"
        sql += ",tb1.G0B155 as tb1_G0B155"
        sql += ",tb1.G0B057 as tb1_G0B057"
        sql += ",tb1.G0B058 as tb1_G0B058"
        sql += ",tb1.G0B059 as tb1_G0B059"
        sql += ",tb1.G0B060 as tb1_G0B060"
        sql += ",tb1.G0B157 as tb1_G0B157"
        sql += ",tb1.G0B061 as tb1_G0B061"
        sql += ",tb1.G0B062 as tb1_G0B062"
        sql += ",tb1.G0B178 as tb1_G0B178"
        sql += ",tb1.G0B063 as tb1_G0B063"
        sql += ",tb1.G0B064 as tb1_G0B064"
        sql += ",tb1.G0B065 as tb1_G0B065"
        sql += ",tb1.G0B184 as tb1_G0B184"
        sql += ",tb1.G0B066 as tb1_G0B066"
        sql += ",tb1.G0B067 as tb1_G0B067"
        sql += ",tb1.G0B068 as tb1_G0B068"
        sql += ",tb1.G0B069 as tb1_G0B069"
        sql += ",tb1.G0B070 as tb1_G0B070"
        sql += ",tb1.G0B086 as tb1_G0B086"
        sql += ",tb1.G0B158 as tb1_G0B158"
        sql += ",tb1.G0B087 as tb1_G0B087"
        sql += ",tb1.G0B088 as tb1_G0B088"
        sql += ",tb1.G0B179 as tb1_G0B179"
        sql += ",tb1.G0B089 as tb1_G0B089"
        sql += ",tb1.G0B217 as tb1_G0B217"
        sql += ",tb1.G0B218 as tb1_G0B218"
        sql += ",tb1.G0B219 as tb1_G0B219"
        sql += ",tb1.G0B200 as tb1_G0B200"
        sql += ",tb1.G0B071 as tb1_G0B071"
        sql += ",tb1.G0B072 as tb1_G0B072"
        sql += ",tb1.G0B073 as tb1_G0B073"
        sql += ",tb1.G0B074 as tb1_G0B074"
        sql += ",tb1.G0B075 as tb1_G0B075"
        sql += ",tb1.G0B152 as tb1_G0B152"
        sql += ",tb1.G0B154 as tb1_G0B154"
        sql += ",tb1.G0B077 as tb1_G0B077"
        sql += ",tb1.G0B078 as tb1_G0B078"
        sql += ",tb1.G0B079 as tb1_G0B079"
        sql += ",tb1.G0B080 as tb1_G0B080"
        sql += ",tb1.G0B081 as tb1_G0B081"
        sql += ",tb1.G0B082 as tb1_G0B082"
        sql += ",tb1.G0B156 as tb1_G0B156"
        sql += ",tb1.G0B083 as tb1_G0B083"
        sql += ",tb1.G0B084 as tb1_G0B084"
        sql += ",tb1.G0B085 as tb1_G0B085"
        sql += ",tb1.G0B090 as tb1_G0B090"
        sql += ",tb1.G0B091 as tb1_G0B091"
        sql += ",tb1.G0B093 as tb1_G0B093"
        sql += ",tb1.G0B185 as tb1_G0B185"
        sql += ",tb1.G0B094 as tb1_G0B094"
        sql += ",tb1.G0B092 as tb1_G0B092"
        sql += ",tb1.G0B095 as tb1_G0B095"
        sql += ",tb1.G0B041 as tb1_G0B041"
        sql += ",tb1.G0B042 as tb1_G0B042"
        sql += ",tb1.G0B043 as tb1_G0B043"
        sql += ",tb1.G0B044 as tb1_G0B044"
        sql += ",tb1.G0B201 as tb1_G0B201"
        sql += ",tb1.G0B144 as tb1_G0B144"
        sql += ",tb1.G0B145 as tb1_G0B145"
        sql += ",tb1.G0B146 as tb1_G0B146"
        sql += ",tb1.G0B180 as tb1_G0B180"
        sql += ",tb1.G0B181 as tb1_G0B181"
        sql += ",tb1.G0B182 as tb1_G0B182"
        sql += ",tb1.G0B199 as tb1_G0B199"
        sql += ",tb1.G0B202 as tb1_G0B202"
        sql += ",tb1.G0B096 as tb1_G0B096"
        sql += ",tb1.G0B097 as tb1_G0B097"
        sql += ",tb1.G0B098 as tb1_G0B098"
        sql += ",tb1.G0B099 as tb1_G0B099"
        sql += ",tb1.G0B100 as tb1_G0B100"
        sql += ",tb1.G0B101 as tb1_G0B101"
        sql += ",tb1.G0B102 as tb1_G0B102"
        sql += ",tb1.G0B103 as tb1_G0B103"
        sql += ",tb1.G0B104 as tb1_G0B104"
        sql += ",tb1.G0B105 as tb1_G0B105"
        sql += ",tb1.G0B106 as tb1_G0B106"
        sql += ",tb1.G0B107 as tb1_G0B107"
        sql += ",tb1.G0B108 as tb1_G0B108"
        sql += ",tb1.G0B109 as tb1_G0B109"
        sql += ",tb1.G0B110 as tb1_G0B110"
        sql += ",tb1.G0B111 as tb1_G0B111"
        sql += ",tb1.G0B112 as tb1_G0B112"
        sql += ",tb1.G0B113 as tb1_G0B113"
        sql += ",tb1.G0B114 as tb1_G0B114"
        sql += ",tb1.G0B115 as tb1_G0B115"
        sql += ",tb1.G0B116 as tb1_G0B116"
        sql += ",tb1.G0B117 as tb1_G0B117"
        sql += ",tb1.G0B118 as tb1_G0B118"
        sql += ",tb1.G0B119 as tb1_G0B119"
        sql += ",tb1.G0B120 as tb1_G0B120"
        sql += ",tb1.G0B121 as tb1_G0B121"
        sql += ",tb1.G0B122 as tb1_G0B122"
        sql += ",tb1.G0B123 as tb1_G0B123"
        sql += ",tb1.G0B124 as tb1_G0B124"
        sql += ",tb1.G0B125 as tb1_G0B125"
        sql += ",tb1.G0B126 as tb1_G0B126"
        sql += ",tb1.G0B127 as tb1_G0B127"
        sql += ",tb1.G0B128 as tb1_G0B128"
        sql += ",tb1.G0B129 as tb1_G0B129"
        sql += ",tb1.G0B130 as tb1_G0B130"
        sql += ",tb1.G0B131 as tb1_G0B131"
        sql += ",tb1.G0B132 as tb1_G0B132"
        sql += ",tb1.G0B133 as tb1_G0B133"
        sql += ",tb1.G0B134 as tb1_G0B134"
        sql += ",tb1.G0B135 as tb1_G0B135"
        sql += ",tb1.G0B136 as tb1_G0B136"
        sql += ",tb1.G0B137 as tb1_G0B137"
        sql += ",tb1.G0B138 as tb1_G0B138"
        sql += ",tb1.G0B159 as tb1_G0B159"
        sql += ",tb1.G0B160 as tb1_G0B160"
        sql += ",tb1.G0B161 as tb1_G0B161"
        sql += ",tb1.G0B162 as tb1_G0B162"
        sql += ",tb1.G0B163 as tb1_G0B163"
        sql += ",tb1.G0B139 as tb1_G0B139"
        sql += ",tb1.G0B140 as tb1_G0B140"
        sql += ",tb1.G0B141 as tb1_G0B141"
        sql += ",tb1.G0B142 as tb1_G0B142"
        sql += ",tb1.G0B143 as tb1_G0B143"
        sql += ",tb1.RITU01 as tb1_RITU01"
        sql += ",tb1.RITU02 as tb1_RITU02"
        sql += ",tb1.RITU03 as tb1_RITU03"
        sql += ",tb1.GYB7_1 as tb1_GYB7_1"
        sql += ",tb1.GYB7_2 as tb1_GYB7_2"
        sql += ",tb1.GYB8_1 as tb1_GYB8_1"
        sql += ",tb1.GYB8_2 as tb1_GYB8_2"
        sql += ",tb1.GYB9_1 as tb1_GYB9_1"
        sql += ",tb1.MSG101 as tb1_MSG101"
        sql += ",tb1.MSG102 as tb1_MSG102"
        sql += ",tb1.MSG103 as tb1_MSG103"
        sql += ",tb2.G0B223 as tb2_G0B223"
        sql += ",tb2.G0B224 as tb2_G0B224"
        sql += ",tb2.G0B225 as tb2_G0B225"
        sql += ",tb2.G0B236 as tb2_G0B236"
        sql += ",tb2.G0B237 as tb2_G0B237"
        sql += ",tb2.G0B238 as tb2_G0B238"
        sql += ",tb2.G0B239 as tb2_G0B239"
        sql += ",tb2.G0B240 as tb2_G0B240"
        sql += ",tb2.G0B241 as tb2_G0B241"
        sql += ",tb2.G0B242 as tb2_G0B242"
        sql += ",tb2.G0B243 as tb2_G0B243"
        sql += ",tb2.G0B228 as tb2_G0B228"
        sql += ",tb2.G0B220 as tb2_G0B220"
        sql += ",tb2.G0B221 as tb2_G0B221"
        sql += ",tb2.G0B293 as tb2_G0B293"
        sql += ",tb2.G0B294 as tb2_G0B294"
        sql += ",tb2.G0B295 as tb2_G0B295"
        sql += ",tb2.G0B296 as tb2_G0B296"
        sql += ",tb2.G0B473 as tb2_G0B473"
        sql += ",tb2.G0B297 as tb2_G0B297"
        sql += ",tb2.G0B298 as tb2_G0B298"
        sql += ",tb2.G0B299 as tb2_G0B299"
        sql += ",tb2.G0B474 as tb2_G0B474"
        sql += ",tb2.G0B476 as tb2_G0B476"
        sql += ",tb2.G0B300 as tb2_G0B300"
        sql += ",tb2.G0B226 as tb2_G0B226"
        sql += ",tb2.G0B231 as tb2_G0B231"
        sql += ",tb2.G0B232 as tb2_G0B232"
        sql += ",tb2.G0B233 as tb2_G0B233"
        sql += ",tb2.G0B234 as tb2_G0B234"
        sql += ",tb2.G0B235 as tb2_G0B235"
        sql += ",tb2.G0B301 as tb2_G0B301"
        sql += ",tb2.G0B302 as tb2_G0B302"
        sql += ",tb2.G0B475 as tb2_G0B475"
        sql += ",tb2.G0B477 as tb2_G0B477"
        sql += ",tb2.G0B303 as tb2_G0B303"
        sql += ",tb2.G0B244 as tb2_G0B244"
        sql += ",tb2.G0B304 as tb2_G0B304"
        sql += ",tb2.G0B229 as tb2_G0B229"
        sql += ",tb2.G0B248 as tb2_G0B248"
        sql += ",tb2.G0B249 as tb2_G0B249"
        sql += ",tb2.G0B250 as tb2_G0B250"
        sql += ",tb2.G0B251 as tb2_G0B251"
        sql += ",tb2.G0B252 as tb2_G0B252"
        sql += ",tb2.G0B253 as tb2_G0B253"
        sql += ",tb2.G0B258 as tb2_G0B258"
        sql += ",tb2.G0B246 as tb2_G0B246"
        sql += ",tb2.G0B305 as tb2_G0B305"
        sql += ",tb2.G0B306 as tb2_G0B306"
        sql += ",tb2.G0B247 as tb2_G0B247"
        sql += ",tb2.G0B307 as tb2_G0B307"
        sql += ",tb2.G0B308 as tb2_G0B308"
        sql += ",tb2.G0B309 as tb2_G0B309"
        sql += ",tb2.G0B310 as tb2_G0B310"
        sql += ",tb2.G0B311 as tb2_G0B311"
        sql += ",tb2.G0B312 as tb2_G0B312"
        sql += ",tb2.G0B313 as tb2_G0B313"
        sql += ",tb2.G0B314 as tb2_G0B314"
        sql += ",tb2.G0B315 as tb2_G0B315"
        sql += ",tb2.G0B254 as tb2_G0B254"
        sql += ",tb2.G0B255 as tb2_G0B255"
        sql += ",tb2.G0B316 as tb2_G0B316"
        sql += ",tb2.G0B317 as tb2_G0B317"
        sql += ",tb2.G0B256 as tb2_G0B256"
        sql += ",tb2.G0B325 as tb2_G0B325"
        sql += ",tb2.G0B318 as tb2_G0B318"
        sql += ",tb2.G0B319 as tb2_G0B319"
        sql += ",tb2.G0B320 as tb2_G0B320"
        sql += ",tb2.G0B321 as tb2_G0B321"
        sql += ",tb2.G0B259 as tb2_G0B259"
        sql += ",tb2.G0B260 as tb2_G0B260"
        sql += ",tb2.G0B322 as tb2_G0B322"
        sql += ",tb2.G0B323 as tb2_G0B323"
        sql += ",tb2.G0B257 as tb2_G0B257"
        sql += ",tb2.G0B283 as tb2_G0B283"
        sql += ",tb2.G0B284 as tb2_G0B284"
        sql += ",tb2.G0B285 as tb2_G0B285"
        sql += ",tb2.G0B286 as tb2_G0B286"
        sql += ",tb2.G0B287 as tb2_G0B287"
        sql += ",tb2.G0B288 as tb2_G0B288"
        sql += ",tb2.G0B278 as tb2_G0B278"
        sql += ",tb2.G0B279 as tb2_G0B279"
        sql += ",tb2.G0B280 as tb2_G0B280"
        sql += ",tb2.G0B281 as tb2_G0B281"
        sql += ",tb2.G0B282 as tb2_G0B282"
        sql += ",tb2.G0B478 as tb2_G0B478"
        sql += ",tb2.G0B479 as tb2_G0B479"
        sql += ",tb2.G0B480 as tb2_G0B480"
        sql += ",tb2.G0B481 as tb2_G0B481"
        sql += ",tb2.G0B482 as tb2_G0B482"
        sql += ",tb2.G0B483 as tb2_G0B483"
        sql += ",tb2.G0B484 as tb2_G0B484"
        sql += ",tb2.G0B485 as tb2_G0B485"
        sql += ",tb2.G0B486 as tb2_G0B486"
        sql += ",tb2.G0B487 as tb2_G0B487"
        sql += ",tb2.G0B488 as tb2_G0B488"
        sql += ",tb2.G0B489 as tb2_G0B489"
        sql += ",tb2.G0B490 as tb2_G0B490"
        sql += ",tb2.G0B491 as tb2_G0B491"
        sql += ",tb2.G0B492 as tb2_G0B492"
        sql += " from GETUB0 as tb1"
        ' The inner join drops any GETUB0 row that has no GETUB02 row with the same four key
        ' values, so such a row is neither recalculated nor zeroed.
        sql += " inner join GETUB02 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TUKI =  tb2.TUKI and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The filter values are spliced in as text, and TUKI between the same value twice selects
        ' a single month. gikbn1 becomes a literal, so the database sees constant tests. With 0
        ' the text reads "0 = 0" and "0 = 1", leaving only the HCD equality in force; with 1 the
        ' roles flip and the SEL subquery decides. An HCD with no 保険者マスタ row gives a NULL subquery
        ' result, which never equals 1. HCD is also bounded to 1 through 299; the leading zeros
        ' are numeric.
        sql += "  where tb1.NENDO >= '2026/01/01' and tb1.NENDO ='" & gﾈﾝﾄﾞ & "' and tb1.TUKI between '" & gﾈﾝｹﾞﾂ & "' and '" & gﾈﾝｹﾞﾂ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and ((tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and " & gikbn1.ToString & " = 0) or ((select SEL from 保険者マスタ where TCD = tb1.TCD and HCD = tb1.HCD) = 1 and " & gikbn1.ToString & " = 1)) and tb1.HCD between 001 and 299;"
        Try
            drGB0 = db.ExecuteSql2(sql)
            ' With no matching rows the loop is skipped, no UPDATE is built and the function still
            ' returns True.
            If drGB0.HasRows Then
                While drGB0.Read
                    ' NENDO0 and TUKI0 are kept as Dates for the year and month test behind
                    ' G0B043; TCD0 and Hcd0 serve only to build the Refer2 filter.
                    Dim NENDO0 As Date = drGB0("tb1_NENDO")
                    Dim TUKI0 As Date = drGB0("tb1_TUKI")
                    Dim TCD0 As Decimal = drGB0("tb1_TCD")
                    Dim Hcd0 As Decimal = drGB0("tb1_HCD")
                    '１－２－３－１　１　療養の給付
                    Dim aGB0 As Decimal = drGB0("tb1_G0B174") '①療養の給付(一般）
                    ' Each Decimal local is filled by implicit conversion from the reader's
                    ' object, so a NULL in any of these columns raises an exception. The Catch
                    ' rewraps it, and the statements already built for earlier rows have been
                    ' passed on.
                    Dim bGB0 As Decimal = drGB0("tb2_G0B220") '②療養の給付(退職)
                    Dim cGB0 As Decimal = drGB0("tb1_G0B175") '③療養の給付(退職７０未満（特定除く）)
                    Dim dGB0 As Decimal = drGB0("tb2_G0B479") '④療養の給付(退職７０未満（旧法８３条該当・老人加入者））
                    ' e is written to G0B023; for example 1,000 + 200 + 50 + 0 gives 1,250.
                    Dim eGB0 As Decimal = aGB0 + bGB0 + cGB0 + dGB0 '※療養の給付
                    Dim hGB0 As Decimal = drGB0("tb1_G0B030") '⑲訪問看護療養費（老人）
                    '２　食事療養
                    Dim aaGB0 As Decimal = drGB0("tb2_G0B293") '①食事療養（一般）
                    Dim abGB0 As Decimal = drGB0("tb2_G0B294") '②食事療養(入院時生活療養)(一般）
                    Dim acGB0 As Decimal = drGB0("tb2_G0B295") '③食事療養(退職)
                    Dim adGB0 As Decimal = drGB0("tb2_G0B296") '④食事療養(入院時生活療養)(退職)
                    Dim aeGB0 As Decimal = drGB0("tb2_G0B473") '⑤食事療養(退職７０未満（特定除く）)
                    ' af leaves out aaGB0 (G0B293) and is written alone to G0B297. aaGB0 is added
                    ' back in i, so G0B299 becomes G0B293 + G0B297 + G0B298 + tb1.G0B207.
                    Dim afGB0 As Decimal = abGB0 + acGB0 + adGB0 + aeGB0
                    Dim bfGB0 As Decimal = drGB0("tb2_G0B298") '②食事療養(入院時生活療養)(旧法）
                    Dim cfGB0 As Decimal = drGB0("tb1_G0B207") '③訪問看護療養費（被保険者）
                    Dim iGB0 As Decimal = aaGB0 + afGB0 + bfGB0 + cfGB0
                    Dim jGB0 As Decimal = drGB0("tb1_G0B033") '（２）食事療養
                    Dim kGB0 As Decimal = drGB0("tb1_G0B208") '（食事）　　　（医科再掲）（一般）
                    Dim lGB0 As Decimal = drGB0("tb1_G0B209")
                    Dim laGB0 As Decimal = drGB0("tb2_G0B474")
                    Dim lbGB0 As Decimal = drGB0("tb1_GYB4_2")
                    Dim maGB0 As Decimal = drGB0("tb2_G0B476")
                    Dim mbGB0 As Decimal = drGB0("tb1_GYB5_2")
                    Dim mcGB0 As Decimal = drGB0("tb1_GYB6_2")
                    Dim mGB0 As Decimal = drGB0("tb1_G0B035") '⑦高額療養費（入院時食事療養（一般））
                    ' n adds six tb1 columns (G0B208, G0B209, GYB4_2, GYB5_2, GYB6_2, G0B035) and
                    ' two tb2 columns (G0B474, G0B476) and becomes GETUB02.G0B300.
                    Dim nGB0 As Decimal = kGB0 + lGB0 + laGB0 + lbGB0 + maGB0 + mbGB0 + mcGB0 + mGB0
                    Dim nbGB0 As Decimal = drGB0("tb1_G0B037")
                    Dim ncGB0 As Decimal = drGB0("tb1_G0B039")
                    ' o is the subtotal written to GETUB02.G0B226. It is built from e, i and n, so
                    ' changing any of those also shifts q, zb and G0B043 further down.
                    Dim oGB0 As Decimal = eGB0 + hGB0 + iGB0 + jGB0 + nGB0 + nbGB0 + ncGB0 '小計
                    Dim pGB0 As Decimal = drGB0("tb1_G0B036") '⑧(入院）被扶養者に係る一部負担金払戻金
                    Dim pbGB0 As Decimal = drGB0("tb1_G0B038")
                    ' q adds G0B036 and G0B038 to o and goes to GETUB0.G0B040; it is the starting
                    ' side of the balance zb = q - xb.
                    Dim qGB0 As Decimal = oGB0 + pGB0 + pbGB0 '計（単位）
                    Dim rGB0 As Decimal = drGB0("tb2_G0B231") '４　本人家族支給額　　一般
                    Dim saGB0 As Decimal = drGB0("tb2_G0B301") '　　　　　　　　　　退職
                    Dim sbGB0 As Decimal = drGB0("tb2_G0B302") '　　　　　　　　　　退職７０未満（特定除く）
                    Dim sdGB0 As Decimal = drGB0("tb2_G0B475")
                    Dim scGB0 As Decimal = drGB0("tb2_G0B477") '　　　　　　　　　　旧法
                    ' s leaves out r (G0B231). r and s are stored separately as G0B235 and G0B303,
                    ' and their sum as G0B244.
                    Dim sGB0 As Decimal = saGB0 + sbGB0 + sdGB0 + scGB0
                    Dim tGB0 As Decimal = drGB0("tb1_G0B186") '６　高額療養費（入院時食事療養（一般））　　支給額
                    Dim uaGB0 As Decimal = drGB0("tb1_G0B210") '　　　　　　　　　　　　　　　　　　　退職
                    Dim ubGB0 As Decimal = drGB0("tb1_G0B211") '　　　　　　　　　　　　　　　　　　　後期老人
                    Dim ucGB0 As Decimal = drGB0("tb2_G0B478") '　　　　　　　　　　　　　　　　　　　退職７０未満（特定除く）
                    ' u leaves out t (G0B186). t goes to GETUB0.G0B190, while u goes to G0B304 and
                    ' t + u to G0B229 in GETUB02, so t lands in both tables.
                    Dim uGB0 As Decimal = uaGB0 + ubGB0 + ucGB0 '　　　　　　　　　　　　　　　　　　　計
                    Dim vGB0 As Decimal = drGB0("tb2_G0B480") '　　① 審査対象者
                    Dim wGB0 As Decimal = drGB0("tb2_G0B482") '　　② 返戻
                    Dim xGB0 As Decimal = drGB0("tb2_G0B483") '　　③ 減点
                    Dim yGB0 As Decimal = drGB0("tb2_G0B484") '　　④ 再審査申出
                    Dim zGB0 As Decimal = drGB0("tb2_G0B485") '　　⑤ 再審査請求
                    ' aaa leaves out v (G0B480), which goes to G0B481, while aaa goes to G0B486
                    ' and v + aaa to G0B487. aaaGB0 differs from aaaGB0n below by one letter, but
                    ' the two hold unrelated values.
                    Dim aaaGB0 As Decimal = wGB0 + xGB0 + yGB0 + zGB0 '　　　計
                    Dim abaGB0 As Decimal = drGB0("tb1_G0B071") '１　過年度分　１　療養給付費
                    Dim acaGB0 As Decimal = drGB0("tb1_G0B072") '２　一部負担金(一般）
                    Dim adaGB0 As Decimal = drGB0("tb1_G0B073") '３　一部負担金（旧法）
                    ' aea is stored as G0B074 and is also the first term of ga.
                    Dim aeaGB0 As Decimal = acaGB0 + adaGB0 '　　　　計
                    Dim afaGB0 As Decimal = drGB0("tb1_G0B075") '２　診療報酬返還金
                    Dim bfaGB0 As Decimal = drGB0("tb2_G0B246") '５　高額療養費（入院時食事療養（一般）
                    Dim cfaGB0 As Decimal = drGB0("tb1_G0B152") '３　診療報酬査定減  療養給付費
                    Dim dfaGB0 As Decimal = drGB0("tb1_G0B154") '９　高額療養費
                    Dim efaGB0 As Decimal = drGB0("tb1_G0B077") '　　　　　（入院時食事療養費（一般））
                    Dim ffaGB0 As Decimal = drGB0("tb1_G0B078") '　　　　　（　　　〃　　　（退職））
                    Dim gfaGB0 As Decimal = drGB0("tb1_G0B079") '　　　　　（　　　〃　　　（旧法））
                    ' ga chains aea with seven more columns and is written to G0B080. gc adds
                    ' G0B084 and goes to G0B085, so G0B085 always equals the written G0B080 plus
                    ' this row's G0B084.
                    Dim gaGB0 As Decimal = aeaGB0 + afaGB0 + bfaGB0 + cfaGB0 + dfaGB0 + efaGB0 + ffaGB0 + gfaGB0 '　　　　計
                    Dim gbGB0 As Decimal = drGB0("tb1_G0B084")
                    Dim gcGB0 As Decimal = gaGB0 + gbGB0
                    Dim haGB0 As Decimal = drGB0("tb2_G0B309") '　　　　　（移送費（任意給付））
                    Dim iaGB0 As Decimal = drGB0("tb2_G0B312") '　　　　　（高額介護合算療養費）
                    Dim jaGB0 As Decimal = drGB0("tb2_G0B313") '　　　　　（移送費（法定給付））
                    Dim kaGB0 As Decimal = drGB0("tb2_G0B488") '   保険基盤安定制度国保組合負担金
                    ' lc goes to GETUB02.G0B314 and is one term of ta.
                    Dim lcGB0 As Decimal = haGB0 + iaGB0 + jaGB0 + kaGB0 '　　　　計
                    Dim mdGB0 As Decimal = drGB0("tb2_G0B315") '　　　　　　　　　 医療費等が高額な場合の一部負担金貸付金
                    Dim naGB0 As Decimal = drGB0("tb1_G0B090") '　　　　　　　　　 保険者徴収納付金
                    Dim oaGB0 As Decimal = drGB0("tb2_G0B254")
                    Dim paGB0 As Decimal = drGB0("tb2_G0B255")
                    ' qa goes to GETUB02.G0B316 and is also one term of ta.
                    Dim qaGB0 As Decimal = naGB0 + oaGB0 + paGB0 '           小計
                    Dim raGB0 As Decimal = drGB0("tb2_G0B317")
                    Dim saaGB0 As Decimal = drGB0("tb1_G0B091")
                    Dim tbGB0 As Decimal = drGB0("tb1_G0B093")
                    ' ta gathers G0B071 directly with gc, lc, G0B315, qa, G0B317, G0B091 and
                    ' G0B093. It is written to GETUB02.G0B256 and then extended into xb.
                    Dim taGB0 As Decimal = abaGB0 + gcGB0 + lcGB0 + mdGB0 + qaGB0 + raGB0 + saaGB0 + tbGB0
                    Dim vbGB0 As Decimal = drGB0("tb1_G0B185")
                    Dim vcGB0 As Decimal = drGB0("tb1_G0B094")
                    Dim vdGB0 As Decimal = drGB0("tb1_G0B092")
                    ' xb adds G0B185, G0B094 and G0B092 to ta, is written to G0B095 and is what
                    ' gets subtracted from q.
                    Dim xbGB0 As Decimal = taGB0 + vbGB0 + vcGB0 + vdGB0
                    ' zb goes to G0B041 and may be negative; for example q = 5,000 and xb = 5,300
                    ' give -300. It also feeds G0B043.
                    Dim zbGB0 As Decimal = qGB0 - xbGB0 '　　（２）差引
                    ' aaaGB0n adds this row's G0B044 to what Refer2 returns for column G0B042 of
                    ' GETUB0. The filter keeps the same NENDO, TCD and HCD and moves TUKI back one
                    ' month with DateAdd("m", -1, ...). A TUKI in month 1 therefore looks up month
                    ' 12 of the previous calendar year under the same NENDO.
                    Dim aaaGB0n As Decimal = CDec(drGB0("tb1_G0B044")) + Refer2("GETUB0", "G0B042", "NENDO = '" & NENDO0 & "' And TUKI = '" & DateAdd("m", -1, drGB0("tb1_TUKI")) & "' And TCD = " & TCD0 & " And HCD = " & Hcd0, "") '    （３）収納済額　　　　　　本年度分
                    ' baGB0 through bgGB0 feed only GETUB02. G0B321 takes ba and G0B260 ba + bb;
                    ' G0B323 takes bc and G0B257 bc + bd; G0B490 takes be and G0B492 be + bg.
                    Dim baGB0 As Decimal = drGB0("tb2_G0B320") '　　　   療養付加金返還金
                    Dim bbGB0 As Decimal = drGB0("tb2_G0B259") '　   ８　診療報酬返還金
                    Dim bcGB0 As Decimal = drGB0("tb2_G0B322") ' 　２８ 食事療養標準負担差額等返還金
                    Dim bdGB0 As Decimal = drGB0("tb1_G0B201") ' 　２９ 移送費（任意給付、法定給付）返還金
                    Dim beGB0 As Decimal = drGB0("tb2_G0B489") ' 保険基盤安定制度国保組合負担金返還金
                    Dim bgGB0 As Decimal = drGB0("tb2_G0B491") ' 医療費等が高額な場合の一部負担金貸付金返還金
                    Dim baaGB0 As Decimal = drGB0("tb1_G0B096") ' 一般給付費▲　療養給付費
                    Dim bacGB0 As Decimal = drGB0("tb1_G0B097")
                    Dim badGB0 As Decimal = drGB0("tb1_G0B098") ' 　　　　　　▲一部負担金（一般）
                    Dim baeGB0 As Decimal = drGB0("tb1_G0B099")
                    ' bfaa is G0B096 - G0B097 - G0B099, written to G0B100. G0B098 is left out here
                    ' and used only in G0B110. For example 10,000 - 3,000 - 500 gives 6,500.
                    Dim bfaaGB0 As Decimal = baaGB0 - bacGB0 - baeGB0
                    Dim bgaGB0 As Decimal = drGB0("tb1_G0B101")
                    Dim bbaGB0 As Decimal = drGB0("tb1_G0B102")
                    Dim bcaGB0 As Decimal = drGB0("tb1_G0B103")
                    Dim bdaGB0 As Decimal = drGB0("tb1_G0B104")
                    Dim beaGB0 As Decimal = drGB0("tb1_G0B105")
                    ' boa applies the same pattern to the next block, G0B102 - G0B103 - G0B105,
                    ' written to G0B106. G0B104 is kept for G0B110.
                    Dim boaGB0 As Decimal = bbaGB0 - bcaGB0 - beaGB0
                    Dim bmaGB0 As Decimal = drGB0("tb1_G0B107")
                    ' bha, bia and bja combine the two blocks term by term and go to G0B108,
                    ' G0B109 and G0B113. They are also the inputs of RITU03.
                    Dim bhaGB0 As Decimal = baaGB0 + bbaGB0
                    Dim biaGB0 As Decimal = bacGB0 + bcaGB0
                    Dim bjaGB0 As Decimal = bgaGB0 + bmaGB0
                    ' The f and h reads come in groups of four consecutive columns. Each group's
                    ' target is first - second + third + fourth, e.g. G0B118 = G0B114 - G0B115 +
                    ' G0B116 + G0B117.
                    Dim fcGB0 As Decimal = drGB0("tb1_G0B114")
                    Dim fdGB0 As Decimal = drGB0("tb1_G0B115")
                    Dim feGB0 As Decimal = drGB0("tb1_G0B116")
                    Dim ffGB0 As Decimal = drGB0("tb1_G0B117")
                    Dim fgGB0 As Decimal = drGB0("tb1_G0B119")
                    Dim fhGB0 As Decimal = drGB0("tb1_G0B120")
                    Dim fiGB0 As Decimal = drGB0("tb1_G0B121")
                    Dim fjGB0 As Decimal = drGB0("tb1_G0B122")
                    Dim fkGB0 As Decimal = drGB0("tb1_G0B124")
                    Dim flGB0 As Decimal = drGB0("tb1_G0B125")
                    Dim fmGB0 As Decimal = drGB0("tb1_G0B126")
                    Dim fnGB0 As Decimal = drGB0("tb1_G0B127")
                    Dim foGB0 As Decimal = drGB0("tb1_G0B129")
                    Dim fpGB0 As Decimal = drGB0("tb1_G0B130")
                    Dim fqGB0 As Decimal = drGB0("tb1_G0B131")
                    Dim frGB0 As Decimal = drGB0("tb1_G0B132")
                    Dim fsGB0 As Decimal = drGB0("tb1_G0B134")
                    Dim ftGB0 As Decimal = drGB0("tb1_G0B135")
                    Dim fuGB0 As Decimal = drGB0("tb1_G0B136")
                    Dim fvGB0 As Decimal = drGB0("tb1_G0B137")
                    Dim fwGB0 As Decimal = drGB0("tb2_G0B278")
                    Dim fxGB0 As Decimal = drGB0("tb2_G0B279")
                    Dim fyGB0 As Decimal = drGB0("tb2_G0B280")
                    Dim fzGB0 As Decimal = drGB0("tb2_G0B281")
                    Dim hgGB0 As Decimal = drGB0("tb1_G0B159")
                    Dim hhGB0 As Decimal = drGB0("tb1_G0B160")
                    Dim hiGB0 As Decimal = drGB0("tb1_G0B161")
                    Dim hjGB0 As Decimal = drGB0("tb1_G0B162")
                    Dim hkGB0 As Decimal = drGB0("tb1_G0B139")
                    Dim hlGB0 As Decimal = drGB0("tb1_G0B140")
                    Dim hmGB0 As Decimal = drGB0("tb1_G0B141")
                    Dim hnGB0 As Decimal = drGB0("tb1_G0B142")
                    ' DBNull messages become empty strings and are written back with their text
                    ' unchanged, so a NULL message ends up as an empty string.
                    Dim MSG101 As String = If(IsDBNull(drGB0("tb1_MSG101")), "", drGB0("tb1_MSG101"))
                    Dim MSG102 As String = If(IsDBNull(drGB0("tb1_MSG102")), "", drGB0("tb1_MSG102"))
                    Dim MSG103 As String = If(IsDBNull(drGB0("tb1_MSG103")), "", drGB0("tb1_MSG103"))
                    ' Columns assigned 0 in these statements are cleared on every run, whatever
                    ' they held. Moving a column between the zeroed list and a computed assignment
                    ' changes what survives a recalculation.
                    sql = "UPDATE GETUB0 SET "
                    sql += " G0B170 =  " & 0
                    sql += ",G0B171 =  " & 0
                    sql += ",G0B001 =  " & 0
                    sql += ",G0B172 =  " & 0
                    sql += ",G0B173 =  " & 0
                    sql += ",G0B002 =  " & 0
                    sql += ",G0B003 =  " & 0
                    sql += ",G0B004 =  " & 0
                    sql += ",G0B005 =  " & 0
                    sql += ",G0B006 =  " & 0
                    sql += ",G0B007 =  " & 0
                    sql += ",G0B008 =  " & 0
                    sql += ",G0B009 =  " & 0
                    sql += ",G0B010 =  " & 0
                    sql += ",G0B011 =  " & 0
                    sql += ",G0B012 =  " & 0
                    sql += ",G0B013 =  " & 0
                    sql += ",G0B014 =  " & 0
                    sql += ",G0B147 =  " & 0
                    sql += ",GYB3_1 =  " & 0
                    sql += ",GYB4_1 =  " & 0
                    sql += ",GYB5_1 =  " & 0
                    sql += ",GYB6_1 =  " & 0
                    sql += ",G0B015 =  " & 0
                    sql += ",G0B016 =  " & 0
                    sql += ",G0B017 =  " & 0
                    sql += ",G0B018 =  " & 0
                    sql += ",G0B019 =  " & 0
                    sql += ",G0B020 =  " & 0
                    sql += ",G0B024 =  " & 0
                    sql += ",G0B025 =  " & 0
                    sql += ",G0B205 =  " & 0
                    sql += ",G0B026 =  " & 0
                    sql += ",G0B027 =  " & 0
                    sql += ",G0B028 =  " & 0
                    sql += ",G0B029 =  " & 0
                    sql += ",G0B031 =  " & 0
                    sql += ",G0B032 =  " & 0
                    sql += ",G0B206 =  " & 0
                    sql += ",G0B212 =  " & 0
                    sql += ",G0B213 =  " & 0
                    sql += ",G0B215 =  " & 0
                    sql += ",G0B216 =  " & 0
                    sql += ",GYB3_2 =  " & 0
                    sql += ",G0B191 =  " & 0
                    sql += ",G0B192 =  " & 0
                    sql += ",G0B193 =  " & 0
                    sql += ",G0B194 =  " & 0
                    sql += ",G0B195 =  " & 0
                    sql += ",G0B196 =  " & 0
                    sql += ",G0B197 =  " & 0
                    sql += ",G0B214 =  " & 0
                    sql += ",G0B021 =  " & 0
                    sql += ",G0B176 =  " & 0
                    sql += ",G0B177 =  " & 0
                    sql += ",G0B022 =  " & 0
                    ' In this stretch only G0B023, G0B040 and G0B190 receive computed values (e, q
                    ' and t); the surrounding columns are zeroed.
                    sql += ",G0B023 =  " & eGB0
                    sql += ",G0B040 =  " & qGB0
                    sql += ",G0B187 =  " & 0
                    sql += ",G0B188 =  " & 0
                    sql += ",G0B189 =  " & 0
                    sql += ",G0B190 =  " & tGB0
                    sql += ",G0B034 =  " & 0
                    sql += ",G0B148 =  " & 0
                    sql += ",G0B198 =  " & 0
                    sql += ",G0B045 =  " & 0
                    sql += ",G0B046 =  " & 0
                    sql += ",G0B047 =  " & 0
                    sql += ",G0B048 =  " & 0
                    sql += ",G0B049 =  " & 0
                    sql += ",G0B151 =  " & 0
                    sql += ",G0B153 =  " & 0
                    sql += ",G0B051 =  " & 0
                    sql += ",G0B052 =  " & 0
                    sql += ",G0B053 =  " & 0
                    sql += ",G0B054 =  " & 0
                    sql += ",G0B055 =  " & 0
                    sql += ",G0B056 =  " & 0
                    sql += ",G0B155 =  " & 0
                    sql += ",G0B057 =  " & 0
                    sql += ",G0B058 =  " & 0
                    sql += ",G0B059 =  " & 0
                    sql += ",G0B060 =  " & 0
                    sql += ",G0B157 =  " & 0
                    sql += ",G0B061 =  " & 0
                    sql += ",G0B062 =  " & 0
                    sql += ",G0B178 =  " & 0
                    sql += ",G0B063 =  " & 0
                    sql += ",G0B064 =  " & 0
                    sql += ",G0B065 =  " & 0
                    sql += ",G0B184 =  " & 0
                    sql += ",G0B066 =  " & 0
                    sql += ",G0B067 =  " & 0
                    sql += ",G0B068 =  " & 0
                    sql += ",G0B069 =  " & 0
                    sql += ",G0B070 =  " & 0
                    sql += ",G0B086 =  " & 0
                    sql += ",G0B158 =  " & 0
                    sql += ",G0B087 =  " & 0
                    sql += ",G0B088 =  " & 0
                    sql += ",G0B179 =  " & 0
                    sql += ",G0B089 =  " & 0
                    sql += ",G0B217 =  " & 0
                    sql += ",G0B218 =  " & 0
                    sql += ",G0B219 =  " & 0
                    sql += ",G0B200 =  " & 0
                    sql += ",G0B074 =  " & aeaGB0
                    sql += ",G0B080 =  " & gaGB0
                    sql += ",G0B081 =  " & 0
                    sql += ",G0B082 =  " & 0
                    sql += ",G0B156 =  " & 0
                    sql += ",G0B083 =  " & 0
                    sql += ",G0B085 =  " & gcGB0
                    sql += ",G0B095 =  " & xbGB0
                    sql += ",G0B041 =  " & zbGB0
                    ' G0B042 written here is what the next month's run reads back through Refer2.
                    sql += ",G0B042 =  " & aaaGB0n
                    ' G0B043 is normally zb + aaaGB0n. The exception applies when the year part
                    ' (first four digits of the yyyyMMdd text) of NENDO differs from TUKI's and
                    ' TUKI's month is 05: then a negative zb gives 0 instead of the sum. Example:
                    ' with zb = -300 and aaaGB0n = 1,000 that case gives 0, while any other month
                    ' gives 700. With zb = 200 both give 1,200.
                    sql += ",G0B043 =  " & If(NENDO0.ToString("yyyyMMdd").ToString.Substring(0, 4) <> TUKI0.ToString("yyyyMMdd").ToString.Substring(0, 4) And TUKI0.ToString("yyyyMMdd").ToString.Substring(4, 2) = "05", If(zbGB0 < 0, 0, zbGB0 + aaaGB0n), zbGB0 + aaaGB0n)
                    sql += ",G0B144 =  " & 0
                    sql += ",G0B145 =  " & 0
                    sql += ",G0B146 =  " & 0
                    sql += ",G0B180 =  " & 0
                    sql += ",G0B181 =  " & 0
                    sql += ",G0B182 =  " & 0
                    sql += ",G0B199 =  " & 0
                    sql += ",G0B202 =  " & 0
                    ' G0B112 repeats bfaa + boa, so it always equals the G0B100 + G0B106 written
                    ' in the same statement.
                    sql += ",G0B100 =  " & bfaaGB0
                    sql += ",G0B106 =  " & boaGB0
                    sql += ",G0B108 =  " & bhaGB0
                    sql += ",G0B109 =  " & biaGB0
                    ' Arithmetic binds tighter than &, so each sum is evaluated as a number first
                    ' and only its result is appended as text.
                    sql += ",G0B110 =  " & badGB0 + bdaGB0
                    sql += ",G0B111 =  " & baeGB0 + beaGB0
                    sql += ",G0B112 =  " & bfaaGB0 + boaGB0
                    sql += ",G0B113 =  " & bjaGB0
                    ' Five four-column groups follow the first - second + third + fourth rule,
                    ' then G0B163 and G0B143; G0B282 in GETUB02 uses the same rule over G0B278
                    ' through G0B281.
                    sql += ",G0B118 =  " & fcGB0 - fdGB0 + feGB0 + ffGB0
                    sql += ",G0B123 =  " & fgGB0 - fhGB0 + fiGB0 + fjGB0
                    sql += ",G0B128 =  " & fkGB0 - flGB0 + fmGB0 + fnGB0
                    sql += ",G0B133 =  " & foGB0 - fpGB0 + fqGB0 + frGB0
                    sql += ",G0B138 =  " & fsGB0 - ftGB0 + fuGB0 + fvGB0
                    sql += ",G0B163 =  " & hgGB0 - hhGB0 + hiGB0 + hjGB0
                    sql += ",G0B143 =  " & hkGB0 - hlGB0 + hmGB0 + hnGB0
                    ' RITU01 is G0B097 as a percentage of (G0B096 - G0B101). A zero denominator
                    ' gives 0, and because If short-circuits the division is never evaluated. The
                    ' 999.99 cap tests cm.Round's result, but below the cap the unrounded ratio
                    ' goes to the outer cm.Round. Nothing bounds the low side, so a negative
                    ' denominator gives a negative value. Example: 250 / 10,000 * 100 = 2.5, while
                    ' 500 / 5 * 100 = 10,000 is capped to 999.99.
                    sql += ",RITU01 =  " & cm.Round(CDec(If(baaGB0 - bgaGB0 = 0, 0, If(cm.Round(bacGB0 / (baaGB0 - bgaGB0) * 100, 2, 0) > 999.99, 999.99, bacGB0 / (baaGB0 - bgaGB0) * 100))), 2, 0)
                    ' RITU02 applies the same rule to G0B103 over (G0B102 - G0B107).
                    sql += ",RITU02 =  " & cm.Round(CDec(If(bbaGB0 - bmaGB0 = 0, 0, If(cm.Round(bcaGB0 / (bbaGB0 - bmaGB0) * 100, 2, 0) > 999.99, 999.99, bcaGB0 / (bbaGB0 - bmaGB0) * 100))), 2, 0)
                    ' RITU03 divides the combined sums, so it is not the mean of the other two.
                    ' For example, 100 of 1,000 (10) and 100 of 4,000 (2.5) give 200 of 5,000,
                    ' which is 4, not 6.25.
                    sql += ",RITU03 =  " & cm.Round(CDec(If(bhaGB0 - bjaGB0 = 0, 0, If(cm.Round(biaGB0 / (bhaGB0 - bjaGB0) * 100, 2, 0) > 999.99, 999.99, biaGB0 / (bhaGB0 - bjaGB0) * 100))), 2, 0)
                    ' Doubling each single quote keeps the message inside one SQL string literal.
                    sql += ",MSG101 =  " & "'" & Replace(MSG101, "'", "''") & "'"
                    sql += ",MSG102 =  " & "'" & Replace(MSG102, "'", "''") & "'"
                    sql += ",MSG103 =  " & "'" & Replace(MSG103, "'", "''") & "'"
                    ' The key comes from the joined row, so the row targeted is the one just read
                    ' rather than rows matched again by the filter.
                    sql += " where PKSEQ = " & drGB0("tb1_PKSEQ") & ";"
                    db.ExecuteSql(sql)
                    ' sql is reassigned from scratch, so nothing from the GETUB0 statement carries
                    ' into this one.
                    sql = "UPDATE GETUB02 SET "
                    sql += " G0B223 =  " & 0
                    sql += ",G0B224 =  " & 0
                    sql += ",G0B225 =  " & 0
                    sql += ",G0B236 =  " & 0
                    sql += ",G0B237 =  " & 0
                    sql += ",G0B238 =  " & 0
                    sql += ",G0B239 =  " & 0
                    sql += ",G0B240 =  " & 0
                    sql += ",G0B241 =  " & 0
                    sql += ",G0B242 =  " & 0
                    sql += ",G0B243 =  " & 0
                    sql += ",G0B228 =  " & 0
                    sql += ",G0B221 =  " & 0
                    ' G0B297, G0B299, G0B300 and G0B226 take af, i, n and o, the same intermediate
                    ' sums that also feed G0B040 in GETUB0.
                    sql += ",G0B297 =  " & afGB0
                    sql += ",G0B299 =  " & iGB0
                    sql += ",G0B300 =  " & nGB0
                    sql += ",G0B226 =  " & oGB0
                    sql += ",G0B232 =  " & 0
                    sql += ",G0B233 =  " & 0
                    sql += ",G0B234 =  " & 0
                    sql += ",G0B235 =  " & rGB0
                    sql += ",G0B303 =  " & sGB0
                    ' G0B244 is the sum of the two values just stored as G0B235 and G0B303.
                    sql += ",G0B244 =  " & rGB0 + sGB0
                    sql += ",G0B304 =  " & uGB0
                    ' G0B229 repeats t, which was also written to GETUB0.G0B190 in the previous
                    ' statement.
                    sql += ",G0B229 =  " & tGB0 + uGB0
                    sql += ",G0B248 =  " & 0
                    sql += ",G0B249 =  " & 0
                    sql += ",G0B250 =  " & 0
                    sql += ",G0B251 =  " & 0
                    sql += ",G0B252 =  " & 0
                    sql += ",G0B253 =  " & 0
                    sql += ",G0B258 =  " & 0
                    sql += ",G0B305 =  " & 0
                    sql += ",G0B306 =  " & 0
                    sql += ",G0B247 =  " & 0
                    sql += ",G0B307 =  " & 0
                    sql += ",G0B308 =  " & 0
                    sql += ",G0B310 =  " & 0
                    sql += ",G0B311 =  " & 0
                    sql += ",G0B314 =  " & lcGB0
                    sql += ",G0B316 =  " & qaGB0
                    sql += ",G0B256 =  " & taGB0
                    sql += ",G0B318 =  " & 0
                    sql += ",G0B319 =  " & 0
                    sql += ",G0B321 =  " & baGB0
                    sql += ",G0B260 =  " & baGB0 + bbGB0
                    sql += ",G0B323 =  " & bcGB0
                    sql += ",G0B257 =  " & bcGB0 + bdGB0
                    sql += ",G0B283 =  " & 0
                    sql += ",G0B284 =  " & 0
                    sql += ",G0B285 =  " & 0
                    sql += ",G0B286 =  " & 0
                    sql += ",G0B287 =  " & 0
                    sql += ",G0B288 =  " & 0
                    sql += ",G0B282 =  " & fwGB0 - fxGB0 + fyGB0 + fzGB0
                    sql += ",G0B481 =  " & vGB0
                    ' aaaGB0 here is the sum of G0B482 through G0B485, not the carried aaaGB0n.
                    sql += ",G0B486 =  " & aaaGB0
                    sql += ",G0B487 =  " & vGB0 + aaaGB0
                    sql += ",G0B490 =  " & beGB0
                    sql += ",G0B492 =  " & beGB0 + bgGB0
                    ' The GETUB02 row is addressed by its own PKSEQ from the join, not by the
                    ' GETUB0 key.
                    sql += " where PKSEQ = " & drGB0("tb2_PKSEQ") & ";"
                    db.ExecuteSql(sql)
                End While
            End If
            ' Reached after the last row, or at once when the query matched nothing.
            GB0更111 = True
        Catch ex As Exception
            ' The message gains the method name, and the original exception is kept as
            ' InnerException. Nothing here undoes the statements already passed on for earlier
            ' rows.
            Throw New Exception("GB0更111 " & ex.Message, ex)
        Finally
            ' The Nothing check covers a failure before ExecuteSql2 returned; otherwise the reader
            ' is disposed on success and on failure alike.
            If drGB0 IsNot Nothing Then drGB0.Dispose()
        End Try
    End Function

End Class
