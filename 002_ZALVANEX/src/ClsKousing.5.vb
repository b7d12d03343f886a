' Recomputes the derived total and rate columns of paired GETUB0 and GETUB02 rows for one month
' and writes them back, while setting a fixed list of detail columns to zero. GB0更82 selects the
' rows joined on NENDO, TUKI, TCD and HCD for the year, month and TCD held in the class fields
' gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. Its argument gikbn1 chooses between the single HCD in
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and every HCD flagged SEL = 1 in 保険者マスタ. For each joined row it reads inputs from
' both tables, builds chained sums, and issues one UPDATE per table keyed by that table's PKSEQ.
' The only value taken from outside the row is the previous month's G0B042, looked up through
' Refer2, so a month's running totals depend on what the earlier month holds when this runs.
Imports System.Data.Odbc
Imports Microsoft.VisualBasic
Imports System.Math
Imports System.Web

Partial Public Class ClsKousing

    ''' <summary>
    ''' GETUBE02再処理 一部医療機関に限定のロジック
    ''' </summary>
    Public Function GB0更82(ByVal gikbn1 As Integer) As Boolean

        ' rdW starts as Nothing so that the Finally block can tell whether ExecuteSql2 ever
        ' produced a reader that needs disposing.
        Dim rdW As OdbcDataReader = Nothing
        ' bln only becomes True after the whole loop has finished; because the Catch rethrows, the
        ' method returns True whenever it returns at all, even when no row matched, and every
        ' failure reaches the caller as an exception instead of False.
        Dim bln As Boolean = False

        ' The tb1_ and tb2_ aliases keep same-named columns of the two tables apart in the reader,
        ' most importantly the two PKSEQ values that the two UPDATE statements later use as their
        ' keys.
        Dim SQL As String = "select "
        SQL &= " tb1.PKSEQ as tb1_PKSEQ"  '' as PKSEQ
        SQL &= ",tb2.PKSEQ as tb2_PKSEQ"  '' as PKSEQ
        SQL &= ",tb1.NENDO as tb1_NENDO"
        SQL &= ",tb1.TUKI as tb1_TUKI"
        SQL &= ",tb1.TCD as tb1_TCD"
        SQL &= ",tb1.HCD as tb1_HCD"
        SQL &= ",tb1.DIV as tb1_DIV"
        SQL &= ",tb1.CHKKEY as tb1_CHKKEY"
        SQL &= ",tb1.G0B170 as tb1_G0B170"
        SQL &= ",tb1.G0B171 as tb1_G0B171"
        SQL &= ",tb1.G0B001 as tb1_G0B001"
        SQL &= ",tb1.G0B172 as tb1_G0B172"
        SQL &= ",tb1.G0B173 as tb1_G0B173"
        SQL &= ",tb1.G0B002 as tb1_G0B002"
        SQL &= ",tb1.G0B003 as tb1_G0B003"
        SQL &= ",tb1.G0B004 as tb1_G0B004"
        SQL &= ",tb1.G0B005 as tb1_G0B005"
        SQL &= ",tb1.G0B006 as tb1_G0B006"
        SQL &= ",tb1.G0B007 as tb1_G0B007"
        SQL &= ",tb1.G0B008 as tb1_G0B008"
        SQL &= ",tb1.G0B009 as tb1_G0B009"
        SQL &= ",tb1.G0B010 as tb1_G0B010"
        SQL &= ",tb1.G0B011 as tb1_G0B011"
        SQL &= ",tb1.G0B012 as tb1_G0B012"
        SQL &= ",tb1.G0B013 as tb1_G0B013"
        SQL &= ",tb1.G0B014 as tb1_G0B014"
        SQL &= ",tb1.G0B147 as tb1_G0B147"
        SQL &= ",tb1.GYB3_1 as tb1_GYB3_1"
        SQL &= ",tb1.GYB4_1 as tb1_GYB4_1"
        SQL &= ",tb1.GYB5_1 as tb1_GYB5_1"
        SQL &= ",tb1.GYB6_1 as tb1_GYB6_1"
        SQL &= ",tb1.G0B015 as tb1_G0B015"
        SQL &= ",tb1.G0B016 as tb1_G0B016"
        SQL &= ",tb1.G0B017 as tb1_G0B017"
        SQL &= ",tb1.G0B018 as tb1_G0B018"
        SQL &= ",tb1.G0B019 as tb1_G0B019"
        SQL &= ",tb1.G0B020 as tb1_G0B020"
        SQL &= ",tb1.G0B026 as tb1_G0B026"
        SQL &= ",tb1.G0B027 as tb1_G0B027"
        SQL &= ",tb1.G0B029 as tb1_G0B029"
        SQL &= ",tb1.G0B031 as tb1_G0B031"
        SQL &= ",tb1.G0B032 as tb1_G0B032"
        SQL &= ",tb1.G0B206 as tb1_G0B206"
        SQL &= ",tb1.G0B212 as tb1_G0B212"
        SQL &= ",tb1.G0B213 as tb1_G0B213"
        SQL &= ",tb1.G0B216 as tb1_G0B216"
        SQL &= ",tb1.GYB3_2 as tb1_GYB3_2"
        SQL &= ",tb1.G0B193 as tb1_G0B193"
        SQL &= ",tb1.G0B194 as tb1_G0B194"
        SQL &= ",tb1.G0B196 as tb1_G0B196"
        SQL &= ",tb1.G0B197 as tb1_G0B197"
        SQL &= ",tb1.G0B214 as tb1_G0B214"
        SQL &= ",tb1.G0B021 as tb1_G0B021"
        SQL &= ",tb1.G0B176 as tb1_G0B176"
        SQL &= ",tb1.G0B177 as tb1_G0B177"
        SQL &= ",tb1.G0B022 as tb1_G0B022"
        SQL &= ",tb1.G0B033 as tb1_G0B033"
        SQL &= ",tb1.G0B208 as tb1_G0B208"
        SQL &= ",tb1.G0B209 as tb1_G0B209"
        SQL &= ",tb1.GYB4_2 as tb1_GYB4_2"
        SQL &= ",tb1.GYB5_2 as tb1_GYB5_2"
        SQL &= ",tb1.GYB6_2 as tb1_GYB6_2"
        SQL &= ",tb1.G0B035 as tb1_G0B035"
        SQL &= ",tb1.G0B187 as tb1_G0B187"
        SQL &= ",tb1.G0B188 as tb1_G0B188"
        SQL &= ",tb1.G0B189 as tb1_G0B189"
        SQL &= ",tb1.G0B210 as tb1_G0B210"
        SQL &= ",tb1.G0B211 as tb1_G0B211"
        SQL &= ",tb1.G0B174 as tb1_G0B174"
        SQL &= ",tb1.G0B175 as tb1_G0B175"
        SQL &= ",tb1.G0B023 as tb1_G0B023"
        SQL &= ",tb1.G0B024 as tb1_G0B024"
        SQL &= ",tb1.G0B025 as tb1_G0B025"
        SQL &= ",tb1.G0B205 as tb1_G0B205"
        SQL &= ",tb1.G0B028 as tb1_G0B028"
        SQL &= ",tb1.G0B030 as tb1_G0B030"
        SQL &= ",tb1.G0B207 as tb1_G0B207"
        SQL &= ",tb1.G0B215 as tb1_G0B215"
        SQL &= ",tb1.G0B037 as tb1_G0B037"
        SQL &= ",tb1.G0B039 as tb1_G0B039"
        SQL &= ",tb1.G0B036 as tb1_G0B036"
        SQL &= ",tb1.G0B038 as tb1_G0B038"
        SQL &= ",tb1.G0B040 as tb1_G0B040"
        SQL &= ",tb1.G0B186 as tb1_G0B186"
        SQL &= ",tb1.G0B190 as tb1_G0B190"
        SQL &= ",tb1.G0B191 as tb1_G0B191"
        SQL &= ",tb1.G0B192 as tb1_G0B192"
        SQL &= ",tb1.G0B195 as tb1_G0B195"
        SQL &= ",tb1.G0B034 as tb1_G0B034"
        SQL &= ",tb1.G0B148 as tb1_G0B148"
        SQL &= ",tb1.G0B198 as tb1_G0B198"
        SQL &= ",tb1.G0B045 as tb1_G0B045"
        SQL &= ",tb1.G0B046 as tb1_G0B046"
        SQL &= ",tb1.G0B047 as tb1_G0B047"
        SQL &= ",tb1.G0B048 as tb1_G0B048"
        SQL &= ",tb1.G0B049 as tb1_G0B049"
        SQL &= ",tb1.G0B151 as tb1_G0B151"
        SQL &= ",tb1.G0B153 as tb1_G0B153"
        SQL &= ",tb1.G0B051 as tb1_G0B051"
        SQL &= ",tb1.G0B052 as tb1_G0B052"
        SQL &= ",tb1.G0B053 as tb1_G0B053"
        SQL &= ",tb1.G0B054 as tb1_G0B054"
        SQL &= ",tb1.G0B055 as tb1_G0B055"
        SQL &= ",tb1.G0B056 as tb1_G0B056"
        SQL &= ",tb1.G0B155 as tb1_G0B155"
        SQL &= ",tb1.G0B057 as tb1_G0B057"
        SQL &= ",tb1.G0B058 as tb1_G0B058"
        SQL &= ",tb1.G0B059 as tb1_G0B059"
        SQL &= ",tb1.G0B060 as tb1_G0B060"
        SQL &= ",tb1.G0B157 as tb1_G0B157"
        SQL &= ",tb1.G0B061 as tb1_G0B061"
        SQL &= ",tb1.G0B062 as tb1_G0B062"
        SQL &= ",tb1.G0B178 as tb1_G0B178"
        SQL &= ",tb1.G0B063 as tb1_G0B063"
        SQL &= ",tb1.G0B064 as tb1_G0B064"
        SQL &= ",tb1.G0B065 as tb1_G0B065"
        SQL &= ",tb1.G0B184 as tb1_G0B184"
        SQL &= ",tb1.G0B066 as tb1_G0B066"
        SQL &= ",tb1.G0B067 as tb1_G0B067"
        SQL &= ",tb1.G0B068 as tb1_G0B068"
        SQL &= ",tb1.G0B069 as tb1_G0B069"
        SQL &= ",tb1.G0B070 as tb1_G0B070"
        SQL &= ",tb1.G0B086 as tb1_G0B086"
        SQL &= ",tb1.G0B158 as tb1_G0B158"
        SQL &= ",tb1.G0B087 as tb1_G0B087"
        SQL &= ",tb1.G0B088 as tb1_G0B088"
        SQL &= ",tb1.G0B089 as tb1_G0B089"
        SQL &= ",tb1.G0B218 as tb1_G0B218"
        SQL &= ",tb1.G0B219 as tb1_G0B219"
        SQL &= ",tb1.G0B081 as tb1_G0B081"
        SQL &= ",tb1.G0B082 as tb1_G0B082"
        SQL &= ",tb1.G0B156 as tb1_G0B156"
        SQL &= ",tb1.G0B083 as tb1_G0B083"
        SQL &= ",tb1.G0B071 as tb1_G0B071"
        SQL &= ",tb1.G0B072 as tb1_G0B072"
        SQL &= ",tb1.G0B073 as tb1_G0B073"
        SQL &= ",tb1.G0B074 as tb1_G0B074"
        SQL &= ",tb1.G0B075 as tb1_G0B075"
        SQL &= ",tb1.G0B152 as tb1_G0B152"
        SQL &= ",tb1.G0B154 as tb1_G0B154"
        SQL &= ",tb1.G0B077 as tb1_G0B077"
        SQL &= ",tb1.G0B078 as tb1_G0B078"
        SQL &= ",tb1.G0B079 as tb1_G0B079"
        SQL &= ",tb1.G0B080 as tb1_G0B080"
        SQL &= ",tb1.G0B084 as tb1_G0B084"
        SQL &= ",tb1.G0B085 as tb1_G0B085"
        SQL &= ",tb1.G0B179 as tb1_G0B179"
        SQL &= ",tb1.G0B217 as tb1_G0B217"
        SQL &= ",tb1.G0B090 as tb1_G0B090"
        SQL &= ",tb1.G0B091 as tb1_G0B091"
        SQL &= ",tb1.G0B093 as tb1_G0B093"
        SQL &= ",tb1.G0B185 as tb1_G0B185"
        SQL &= ",tb1.G0B094 as tb1_G0B094"
        SQL &= ",tb1.G0B092 as tb1_G0B092"
        SQL &= ",tb1.G0B095 as tb1_G0B095"
        SQL &= ",tb1.G0B041 as tb1_G0B041"
        SQL &= ",tb1.G0B042 as tb1_G0B042"
        SQL &= ",tb1.G0B043 as tb1_G0B043"
        SQL &= ",tb1.G0B044 as tb1_G0B044"
        SQL &= ",tb1.G0B200 as tb1_G0B200"
        SQL &= ",tb1.G0B201 as tb1_G0B201"
        SQL &= ",tb1.G0B144 as tb1_G0B144"
        SQL &= ",tb1.G0B145 as tb1_G0B145"
        SQL &= ",tb1.G0B146 as tb1_G0B146"
        SQL &= ",tb1.G0B199 as tb1_G0B199"
        SQL &= ",tb1.G0B202 as tb1_G0B202"
        SQL &= ",tb1.G0B096 as tb1_G0B096"
        SQL &= ",tb1.G0B097 as tb1_G0B097"
        SQL &= ",tb1.G0B098 as tb1_G0B098"
        SQL &= ",tb1.G0B099 as tb1_G0B099"
        SQL &= ",tb1.G0B100 as tb1_G0B100"
        SQL &= ",tb1.G0B101 as tb1_G0B101"
        SQL &= ",tb1.G0B102 as tb1_G0B102"
        SQL &= ",tb1.G0B103 as tb1_G0B103"
        SQL &= ",tb1.G0B104 as tb1_G0B104"
        SQL &= ",tb1.G0B105 as tb1_G0B105"
        SQL &= ",tb1.G0B106 as tb1_G0B106"
        SQL &= ",tb1.G0B107 as tb1_G0B107"
        SQL &= ",tb1.G0B108 as tb1_G0B108"
        SQL &= ",tb1.G0B109 as tb1_G0B109"
        SQL &= ",tb1.G0B110 as tb1_G0B110"
        SQL &= ",tb1.G0B111 as tb1_G0B111"
        SQL &= ",tb1.G0B112 as tb1_G0B112"
        SQL &= ",tb1.G0B113 as tb1_G0B113"
        SQL &= ",tb1.G0B114 as tb1_G0B114"
        SQL &= ",tb1.G0B115 as tb1_G0B115"
        SQL &= ",tb1.G0B116 as tb1_G0B116"
        SQL &= ",tb1.G0B117 as tb1_G0B117"
        SQL &= ",tb1.G0B118 as tb1_G0B118"
        SQL &= ",tb1.G0B119 as tb1_G0B119"
        SQL &= ",tb1.G0B120 as tb1_G0B120"
        SQL &= ",tb1.G0B121 as tb1_G0B121"
        SQL &= ",tb1.G0B122 as tb1_G0B122"
        SQL &= ",tb1.G0B123 as tb1_G0B123"
        SQL &= ",tb1.G0B124 as tb1_G0B124"
        SQL &= ",tb1.G0B125 as tb1_G0B125"
        SQL &= ",tb1.G0B126 as tb1_G0B126"
        SQL &= ",tb1.G0B127 as tb1_G0B127"
        SQL &= ",tb1.G0B128 as tb1_G0B128"
        SQL &= ",tb1.G0B129 as tb1_G0B129"
        SQL &= ",tb1.G0B130 as tb1_G0B130"
        SQL &= ",tb1.G0B131 as tb1_G0B131"
        SQL &= ",tb1.G0B132 as tb1_G0B132"
        SQL &= ",tb1.G0B133 as tb1_G0B133"
        SQL &= ",tb1.G0B134 as tb1_G0B134"
        SQL &= ",tb1.G0B135 as tb1_G0B135"
        SQL &= ",tb1.G0B136 as tb1_G0B136"
        SQL &= ",tb1.G0B137 as tb1_G0B137"
        SQL &= ",tb1.G0B138 as tb1_G0B138"
        SQL &= ",tb1.G0B159 as tb1_G0B159"
        SQL &= ",tb1.G0B160 as tb1_G0B160"
        SQL &= ",tb1.G0B161 as tb1_G0B161"
        SQL &= ",tb1.G0B162 as tb1_G0B162"
        SQL &= ",tb1.G0B163 as tb1_G0B163"
        SQL &= ",tb1.G0B139 as tb1_G0B139"
        SQL &= ",tb1.G0B140 as tb1_G0B140"
        SQL &= ",tb1.G0B141 as tb1_G0B141"
        SQL &= ",tb1.G0B142 as tb1_G0B142"
        SQL &= ",tb1.G0B143 as tb1_G0B143"
        SQL &= ",tb1.G0B180 as tb1_G0B180"
        SQL &= ",tb1.G0B181 as tb1_G0B181"
        SQL &= ",tb1.G0B182 as tb1_G0B182"
        SQL &= ",tb1.RITU01 as tb1_RITU01"
        SQL &= ",tb1.RITU02 as tb1_RITU02"
        SQL &= ",tb1.RITU03 as tb1_RITU03"
        SQL &= ",tb1.GYB7_1 as tb1_GYB7_1"
        SQL &= ",tb1.GYB7_2 as tb1_GYB7_2"
        SQL &= ",tb1.GYB8_1 as tb1_GYB8_1"
        SQL &= ",tb1.GYB8_2 as tb1_GYB8_2"
        SQL &= ",tb1.GYB9_1 as tb1_GYB9_1"
        SQL &= ",tb1.MSG101 as tb1_MSG101"
        SQL &= ",tb1.MSG102 as tb1_MSG102"
        SQL &= ",tb1.MSG103 as tb1_MSG103"
        SQL &= ",tb2.G0B225 as tb2_G0B225"
        SQL &= ",tb2.G0B238 as tb2_G0B238"
        SQL &= ",tb2.G0B239 as tb2_G0B239"
        SQL &= ",tb2.G0B240 as tb2_G0B240"
        SQL &= ",tb2.G0B242 as tb2_G0B242"
        SQL &= ",tb2.G0B221 as tb2_G0B221"
        SQL &= ",tb2.G0B293 as tb2_G0B293"
        SQL &= ",tb2.G0B294 as tb2_G0B294"
        SQL &= ",tb2.G0B295 as tb2_G0B295"
        SQL &= ",tb2.G0B296 as tb2_G0B296"
        SQL &= ",tb2.G0B297 as tb2_G0B297"
        SQL &= ",tb2.G0B298 as tb2_G0B298"
        SQL &= ",tb2.G0B300 as tb2_G0B300"
        SQL &= ",tb2.G0B232 as tb2_G0B232"
        SQL &= ",tb2.G0B233 as tb2_G0B233"
        SQL &= ",tb2.G0B234 as tb2_G0B234"
        SQL &= ",tb2.G0B301 as tb2_G0B301"
        SQL &= ",tb2.G0B302 as tb2_G0B302"
        SQL &= ",tb2.G0B303 as tb2_G0B303"
        SQL &= ",tb2.G0B304 as tb2_G0B304"
        SQL &= ",tb2.G0B220 as tb2_G0B220"
        SQL &= ",tb2.G0B222 as tb2_G0B222"
        SQL &= ",tb2.G0B328 as tb2_G0B328"
        SQL &= ",tb2.G0B223 as tb2_G0B223"
        SQL &= ",tb2.G0B224 as tb2_G0B224"
        SQL &= ",tb2.G0B299 as tb2_G0B299"
        SQL &= ",tb2.G0B226 as tb2_G0B226"
        SQL &= ",tb2.G0B231 as tb2_G0B231"
        SQL &= ",tb2.G0B235 as tb2_G0B235"
        SQL &= ",tb2.G0B236 as tb2_G0B236"
        SQL &= ",tb2.G0B237 as tb2_G0B237"
        SQL &= ",tb2.G0B329 as tb2_G0B329"
        SQL &= ",tb2.G0B241 as tb2_G0B241"
        SQL &= ",tb2.G0B243 as tb2_G0B243"
        SQL &= ",tb2.G0B330 as tb2_G0B330"
        SQL &= ",tb2.G0B244 as tb2_G0B244"
        SQL &= ",tb2.G0B331 as tb2_G0B331"
        SQL &= ",tb2.G0B228 as tb2_G0B228"
        SQL &= ",tb2.G0B332 as tb2_G0B332"
        SQL &= ",tb2.G0B229 as tb2_G0B229"
        SQL &= ",tb2.G0B305 as tb2_G0B305"
        SQL &= ",tb2.G0B306 as tb2_G0B306"
        SQL &= ",tb2.G0B247 as tb2_G0B247"
        SQL &= ",tb2.G0B307 as tb2_G0B307"
        SQL &= ",tb2.G0B308 as tb2_G0B308"
        SQL &= ",tb2.G0B309 as tb2_G0B309"
        SQL &= ",tb2.G0B310 as tb2_G0B310"
        SQL &= ",tb2.G0B311 as tb2_G0B311"
        SQL &= ",tb2.G0B312 as tb2_G0B312"
        SQL &= ",tb2.G0B313 as tb2_G0B313"
        SQL &= ",tb2.G0B314 as tb2_G0B314"
        SQL &= ",tb2.G0B315 as tb2_G0B315"
        SQL &= ",tb2.G0B317 as tb2_G0B317"
        SQL &= ",tb2.G0B325 as tb2_G0B325"
        SQL &= ",tb2.G0B318 as tb2_G0B318"
        SQL &= ",tb2.G0B319 as tb2_G0B319"
        SQL &= ",tb2.G0B320 as tb2_G0B320"
        SQL &= ",tb2.G0B321 as tb2_G0B321"
        SQL &= ",tb2.G0B322 as tb2_G0B322"
        SQL &= ",tb2.G0B323 as tb2_G0B323"
        SQL &= ",tb2.G0B246 as tb2_G0B246"
        SQL &= ",tb2.G0B248 as tb2_G0B248"
        SQL &= ",tb2.G0B249 as tb2_G0B249"
        SQL &= ",tb2.G0B250 as tb2_G0B250"
        SQL &= ",tb2.G0B251 as tb2_G0B251"
        SQL &= ",tb2.G0B252 as tb2_G0B252"
        SQL &= ",tb2.G0B253 as tb2_G0B253"
        SQL &= ",tb2.G0B254 as tb2_G0B254"
        SQL &= ",tb2.G0B255 as tb2_G0B255"
        SQL &= ",tb2.G0B316 as tb2_G0B316"
        SQL &= ",tb2.G0B256 as tb2_G0B256"
        SQL &= ",tb2.G0B333 as tb2_G0B333"
        SQL &= ",tb2.G0B334 as tb2_G0B334"
        SQL &= ",tb2.G0B258 as tb2_G0B258"
        SQL &= ",tb2.G0B259 as tb2_G0B259"
        SQL &= ",tb2.G0B260 as tb2_G0B260"
        SQL &= ",tb2.G0B257 as tb2_G0B257"
        SQL &= ",tb2.G0B278 as tb2_G0B278"
        SQL &= ",tb2.G0B279 as tb2_G0B279"
        SQL &= ",tb2.G0B280 as tb2_G0B280"
        SQL &= ",tb2.G0B281 as tb2_G0B281"
        SQL &= ",tb2.G0B282 as tb2_G0B282"
        SQL &= ",tb2.G0B283 as tb2_G0B283"
        SQL &= ",tb2.G0B284 as tb2_G0B284"
        SQL &= ",tb2.G0B285 as tb2_G0B285"
        SQL &= ",tb2.G0B286 as tb2_G0B286"
        SQL &= ",tb2.G0B287 as tb2_G0B287"
        SQL &= ",tb2.G0B288 as tb2_G0B288"
        SQL &= " from GETUB0 as tb1"
        ' The inner join pairs each GETUB0 row with the GETUB02 row that has the same four key
        ' values; a GETUB0 row with no GETUB02 counterpart is not selected and so is left
        ' untouched by this method.
        SQL &= " inner join GETUB02 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TUKI =  tb2.TUKI and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' TUKI between the same value twice restricts the rows to exactly the month in gﾈﾝｹﾞﾂ;
        ' since NENDO must also equal gﾈﾝﾄﾞ, the NENDO >= '2018/01/01' test only matters when
        ' gﾈﾝﾄﾞ itself is earlier, in which case nothing is selected.
        SQL &= "  where tb1.NENDO >= '2018/01/01' and tb1.NENDO ='" & gﾈﾝﾄﾞ & "' and tb1.TUKI between '" & gﾈﾝｹﾞﾂ & "' and '" & gﾈﾝｹﾞﾂ & "'"
        ' Only one TCD is processed per call, the one held in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.
        SQL &= " and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString

        '' resの場合は県内に保険者マスタで非表示の医療機関
        SQL &= " and ((tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and " & gikbn1.ToString & " = 0)"
        ' gikbn1 is written into the SQL as a literal, so the two OR branches act as a switch: 0
        ' keeps only the HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 keeps every HCD whose 保険者マスタ row for the same TCD
        ' and HCD has SEL = 1, and any other value makes both branches false so no row is
        ' processed. When 保険者マスタ has no row for a key, the subquery yields NULL and that row is
        ' excluded.
        SQL &= " or ((select SEL from 保険者マスタ where TCD = tb1.TCD and HCD = tb1.HCD) = 1 and " & gikbn1.ToString & " = 1))"

        ' The HCD range applies under both switches. Example: gikbn1 = 0 with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 120
        ' selects no rows, writes nothing and still returns True.
        SQL &= " and tb1.HCD between 300 and 887"
        SQL &= ";"

        Try

            ' The query runs once; each reader row then drives two UPDATE statements passed to
            ' db.ExecuteSql while the reader is still being read.
            rdW = db.ExecuteSql2(SQL)

            ' With no matching rows the loop is skipped and no table is written.
            If rdW.HasRows = True Then
                Do While rdW.Read

                    ' NENDO and TUKI go through CDate and the amount columns through CDec; a NULL
                    ' in any of them makes the conversion throw, which ends the run through the
                    ' Catch with the rows handled so far already updated, since this method itself
                    ' issues no rollback.
                    Dim xdate = CDate(rdW("tb1_NENDO"))
                    Dim ydate = CDate(rdW("tb1_TUKI"))

                    ' xTCD and xHCD are only used to build the Refer2 criteria that look up the
                    ' same key in the previous month.
                    Dim xTCD = CDec(rdW("tb1_TCD"))
                    Dim xHCD = CDec(rdW("tb1_HCD"))

                    '37(
                    Dim k37 = CDec(rdW("tb1_G0B174"))
                    ' v37_43合計 mixes both tables: GETUB0.G0B174 + GETUB02.G0B220 + GETUB0.G0B175.
                    ' It is written to GETUB0.G0B023 and also opens the chain that ends in v71合計.
                    ' Example: 100 + 20 + 5 = 125.
                    Dim k59 = CDec(rdW("tb2_G0B220"))
                    Dim k60 = CDec(rdW("tb1_G0B175"))
                    Dim v37_43合計 = k37 + k59 + k60                                                   '①37+59+60

                    '43_()
                    Dim k43_1 = CDec(rdW("tb1_G0B024"))
                    ' v43_49合計 sums four GETUB0 columns (G0B024, G0B025, G0B205, G0B028) and two
                    ' GETUB02 columns (G0B222, G0B328); the result is stored in GETUB0.G0B030.
                    Dim k43_2 = CDec(rdW("tb1_G0B025"))
                    Dim k43_3 = CDec(rdW("tb1_G0B205"))

                    Dim k43_4 = CDec(rdW("tb2_G0B222"))
                    Dim k43_5 = CDec(rdW("tb1_G0B028"))

                    Dim k43_6 = CDec(rdW("tb2_G0B328"))
                    Dim v43_49合計 = k43_1 + k43_2 + k43_3 + k43_4 + k43_5 + k43_6                     ' ②

                    ' k50 only feeds v55_69合計; v53合計, the sum of GETUB02.G0B224 and GETUB0.G0B207,
                    ' also feeds it and is stored on its own in GETUB02.G0B299.
                    Dim k50 = CDec(rdW("tb2_G0B223"))                                                  ' ③
                    Dim k53_1 = CDec(rdW("tb2_G0B224"))
                    Dim k53_2 = CDec(rdW("tb1_G0B207"))
                    Dim v53合計 = k53_1 + k53_2                                                        ' ④

                    Dim k55_1 = CDec(rdW("tb1_G0B215"))                                                ' ⑤
                    Dim k64_1 = CDec(rdW("tb1_G0B037"))                                                ' ⑥
                    Dim k69_1 = CDec(rdW("tb1_G0B039"))

                    ' v55_69合計 adds both earlier sums, k50, v53合計 and three single columns; it is
                    ' stored in GETUB02.G0B226 and then extended by G0B036 and G0B038 into v71合計,
                    ' which goes to GETUB0.G0B040 and is the first operand of v173. Example: 125 +
                    ' 300 + 10 + 40 + 5 + 15 + 5 = 500, then 500 + 30 + 20 = 550.
                    Dim v55_69合計 = v37_43合計 + v43_49合計 + k50 + v53合計 + k55_1 + k64_1 + k69_1  ' ⑦

                    Dim k71_1 = CDec(rdW("tb1_G0B036"))                                                ' ⑧
                    Dim k73_1 = CDec(rdW("tb1_G0B038"))

                    '71
                    Dim v71合計 = v55_69合計 + k71_1 + k73_1                                           ' ⑨

                    ' k92_1 is copied unchanged into GETUB02.G0B235 and is also the first addend
                    ' of GETUB02.G0B244.
                    Dim k92_1 = CDec(rdW("tb2_G0B231")) ' 231 保険者
                    Dim k96_1 = CDec(rdW("tb2_G0B236")) ' 国保

                    '■MOD 2017/07/19 要望品番:02-05 対応
                    '資料p47に対応
                    Dim k97_1 = CDec(rdW("tb2_G0B237")) ' 後期高齢者 118

                    Dim _97_1_r As Decimal = CDec(rdW("tb2_G0B329")) ' 後期高齢者 161761
                    ' v92_97合計 adds GETUB02.G0B236, G0B237 and G0B329 and is stored in G0B241;
                    ' k92_1 is not part of it, but G0B244 is later written as k92_1 + v92_97合計 +
                    ' k100r. Example: 10 + 20 + 30 = 60, and with k92_1 = 5 and k100r = 7, G0B244
                    ' becomes 72.
                    Dim v92_97合計 = k96_1 + k97_1 + _97_1_r

                    ' k100r is read from GETUB02.G0B243 and written into GETUB02.G0B330; G0B243
                    ' itself is not rewritten.
                    Dim k100r As Decimal = CDec(rdW("tb2_G0B243"))

                    Dim _109_1_r = CDec(rdW("tb1_G0B186"))
                    Dim _109_7_r = CDec(rdW("tb1_G0B191"))
                    Dim _109_8_r = CDec(rdW("tb1_G0B192"))

                    Dim rs_104_1r = CDec(rdW("tb2_G0B331"))

                    ' _109_1_r (GETUB0.G0B186) is copied to GETUB0.G0B190, v111_1_r (G0B191 +
                    ' G0B192 + GETUB02.G0B331) goes to GETUB0.G0B195, and GETUB02.G0B229 receives
                    ' both of them plus k114r.
                    Dim v111_1_r = _109_7_r + _109_8_r + rs_104_1r

                    Dim k114r = CDec(rdW("tb2_G0B228"))
                    Dim k127 = CDec(rdW("tb1_G0B071"))

                    Dim k125_3 = CDec(rdW("tb1_G0B073"))
                    ' v128計 = G0B072 + G0B073 goes to G0B074 and starts a second chain: v128計,
                    ' then v149合計 (G0B080), v127_148_1合計 (G0B085), v168合計 (GETUB02.G0B256) and
                    ' v170合計 (G0B095), each adding further columns to the previous level, so a
                    ' change to an early input shifts every later total.
                    Dim v128計 = CDec(rdW("tb1_G0B072")) + k125_3

                    Dim k132 = CDec(rdW("tb1_G0B075"))
                    Dim k139_1_r = CDec(rdW("tb2_G0B246"))

                    Dim k143_1r = CDec(rdW("tb1_G0B152"))
                    Dim k143_2r = CDec(rdW("tb1_G0B154"))
                    Dim k144r = CDec(rdW("tb1_G0B077"))
                    Dim k145r = CDec(rdW("tb1_G0B078"))
                    Dim k146r = CDec(rdW("tb1_G0B079"))
                    ' Example: v128計 = 100 with k132 = 10, k139_1_r = 5, k143_1r = 2, k143_2r = 3,
                    ' k144r = 4, k145r = 5 and k146r = 1 gives v149合計 = 130; adding k148_3 = 20
                    ' gives v127_148_1合計 = 150.
                    Dim v149合計 = v128計 + k132 + k139_1_r + k143_1r + k143_2r + k144r + k145r + k146r

                    Dim k148_3 = CDec(rdW("tb1_G0B084"))
                    Dim v127_148_1合計 = v149合計 + k148_3
                    Dim v150_1r = CDec(rdW("tb2_G0B248"))
                    Dim v150_2r = CDec(rdW("tb2_G0B249"))
                    Dim v150合計 = v150_1r + v150_2r
                    Dim v152_1r = CDec(rdW("tb2_G0B251"))
                    Dim v152_2r = CDec(rdW("tb2_G0B252"))
                    Dim v152合計 = v152_1r + v152_2r

                    ' Although commented as a rate, G0B179 enters v168合計 by plain addition like
                    ' every other term.
                    Dim v163_150_152 = CDec(rdW("tb1_G0B179")) ' 率
                    Dim k164 = CDec(rdW("tb1_G0B217")) ' k164 ::常に０

                    Dim v166_1r = CDec(rdW("tb1_G0B090"))
                    Dim v166_2r = CDec(rdW("tb2_G0B254"))
                    Dim v166_3r = CDec(rdW("tb2_G0B255"))
                    ' v166合計 combines one GETUB0 column with two GETUB02 columns and is stored in
                    ' GETUB02.G0B316 as well as being added into v168合計.
                    Dim v166合計 = v166_1r + v166_2r + v166_3r

                    Dim k167_1r = CDec(rdW("tb1_G0B091"))
                    Dim k167_2r = CDec(rdW("tb1_G0B093"))

                    ' k127 (G0B071) is added here on its own because v127_148_1合計 is built from
                    ' G0B072 onward and does not contain it.
                    Dim v168合計 = k127 + v127_148_1合計 + v150合計 + v152合計 + v163_150_152 + k164 + v166合計 + k167_1r + k167_2r

                    Dim k169r = CDec(rdW("tb1_G0B185"))
                    Dim k171_1r = CDec(rdW("tb1_G0B094"))
                    Dim k171_2r = CDec(rdW("tb1_G0B092"))

                    ' v170合計 extends v168合計 by G0B185, G0B094 and G0B092 and is the second operand
                    ' of v173.
                    Dim v170合計 = v168合計 + k169r + k171_1r + k171_2r

                    ' v173 is the difference of the two chains and is stored in G0B041; it is
                    ' negative whenever v170合計 exceeds v71合計, for example 550 − 600 = −50, which
                    ' matters for the G0B043 rule below.
                    Dim v173 = v71合計 - v170合計

                    '41 前月の累計
                    Dim k41 = CDec(rdW("tb1_G0B044"))
                    ' v42 adds this row's G0B044 to the G0B042 that Refer2 finds in GETUB0 for the
                    ' same NENDO, TCD and HCD with TUKI moved back one month by DateAdd, so a
                    ' January TUKI looks up December of the previous calendar year under the
                    ' unchanged NENDO. v42 becomes this row's G0B042, carrying the earlier month's
                    ' stored value forward.
                    Dim v42 = k41 + Refer2("GETUB0", "G0B042", "NENDO = '" & xdate & "' And TUKI = '" & DateAdd("m", -1, rdW("tb1_TUKI")) & "' And TCD = " & xTCD & " And HCD = " & xHCD, "")
                    '44
                    Dim k44 = CDec(rdW("tb2_G0B333"))
                    Dim k43_331 = CDec(rdW("tb2_G0B334"))
                    ' v43 = GETUB02.G0B333 + G0B334 is stored in G0B258, and G0B260 receives v43
                    ' plus G0B259.
                    Dim v43 = k44 + k43_331

                    Dim k45 = CDec(rdW("tb2_G0B259"))
                    'k0折線0加7
                    Dim k0折線0加7_01 = CDec(rdW("tb1_G0B200"))
                    Dim k0折線0加7_02 = CDec(rdW("tb1_G0B201"))

                    '68
                    Dim k68_01 = CDec(rdW("tb1_G0B096"))
                    Dim k68_02 = CDec(rdW("tb1_G0B097"))
                    Dim k68_03 = CDec(rdW("tb1_G0B098"))
                    Dim k68_04 = CDec(rdW("tb1_G0B099"))
                    ' v69 subtracts G0B097 and G0B099 from G0B096 and is stored in G0B100; G0B098
                    ' is not subtracted here but is added to k76_04 for G0B110. Example: 500 − 200
                    ' − 50 = 250.
                    Dim v69 = k68_01 - k68_02 - k68_04
                    '76
                    Dim k76_01 = CDec(rdW("tb1_G0B101"))
                    Dim k76_02 = CDec(rdW("tb1_G0B102"))
                    Dim k76_03 = CDec(rdW("tb1_G0B103"))
                    Dim k76_04 = CDec(rdW("tb1_G0B104"))   '←　今回
                    Dim k76_05 = CDec(rdW("tb1_G0B105"))
                    ' v77 follows the same pattern with G0B102 − G0B103 − G0B105 and goes to
                    ' G0B106; G0B112 later receives v69 + v77, for example 250 + 80 = 330.
                    Dim v77 = k76_02 - k76_03 - k76_05

                    Dim k78 = CDec(rdW("tb1_G0B107"))

                    'v82 合計
                    Dim v82_78_1 As Decimal = k68_01 + k76_02
                    Dim v82_78_2 As Decimal = k68_02 + k76_03
                    Dim v82_78_3 As Decimal = k76_01 + k78

                    '82
                    Dim k82_1 = CDec(rdW("tb1_G0B114"))
                    Dim k87_1 = CDec(rdW("tb1_G0B115"))
                    Dim k83_7 = CDec(rdW("tb1_G0B116"))
                    Dim k83_8 = CDec(rdW("tb1_G0B117"))
                    '83
                    Dim k87_7 = CDec(rdW("tb1_G0B119"))
                    Dim k87_6 = CDec(rdW("tb1_G0B120"))
                    Dim k83_7_r = CDec(rdW("tb1_G0B121"))
                    Dim k83_8_r = CDec(rdW("tb1_G0B122"))

                    '84
                    Dim k84_7_1 = CDec(rdW("tb1_G0B124"))
                    Dim k84_7_2 = CDec(rdW("tb1_G0B125"))
                    Dim k84_4_3 = CDec(rdW("tb1_G0B126"))
                    Dim k84_4_4 = CDec(rdW("tb1_G0B127"))
                    '85
                    Dim k85_7_1 = CDec(rdW("tb1_G0B129"))
                    Dim k85_7_2 = CDec(rdW("tb1_G0B130"))
                    Dim k85_4_3 = CDec(rdW("tb1_G0B131"))
                    Dim k85_4_4 = CDec(rdW("tb1_G0B132"))

                    '94
                    Dim k94_7_1 = CDec(rdW("tb1_G0B134"))
                    Dim k94_7_2 = CDec(rdW("tb1_G0B135"))
                    Dim k94_4_3 = CDec(rdW("tb1_G0B136"))
                    Dim k94_4_4 = CDec(rdW("tb1_G0B137"))

                    '146 + 147
                    Dim k146_147_a1 = CDec(rdW("tb2_G0B278"))
                    Dim k146_147_a2 = CDec(rdW("tb2_G0B279"))
                    Dim k146_147_a3 = CDec(rdW("tb2_G0B280"))
                    Dim k146_147_a4 = CDec(rdW("tb2_G0B281"))

                    '100
                    Dim k100_3 = CDec(rdW("tb1_G0B159"))
                    Dim k100_4 = CDec(rdW("tb1_G0B160"))
                    Dim k100_5 = CDec(rdW("tb1_G0B161"))
                    Dim k100_6 = CDec(rdW("tb1_G0B162"))
                    '102
                    Dim k102_0 = CDec(rdW("tb1_G0B139"))
                    Dim k102_1 = CDec(rdW("tb1_G0B140"))
                    Dim k102_2 = CDec(rdW("tb1_G0B141"))
                    Dim k102_3 = CDec(rdW("tb1_G0B142"))

                    '603+kk803
                    Dim v603_kk803_1 As Decimal = CDec(rdW("tb2_G0B283"))
                    Dim v603_kk803_2 As Decimal = CDec(rdW("tb2_G0B284"))
                    Dim v603_kk803_3 As Decimal = CDec(rdW("tb2_G0B286"))
                    Dim v603_kk803_4 As Decimal = CDec(rdW("tb2_G0B287"))

                    ' G0B180 and G0B181 only produce their difference, which is written to G0B182.
                    Dim k42_k = CDec(rdW("tb1_G0B180"))
                    Dim k46_k = CDec(rdW("tb1_G0B181"))

                    ' The three message columns are read only to be written back; a NULL becomes
                    ' an empty string, so after this method a NULL message is stored as '' and
                    ' cannot be told apart from an empty one.
                    Dim MSG1 As String = If(IsDBNull(rdW("tb1_MSG101")) = True, "", rdW("tb1_MSG101"))             ' 968 MSG
                    Dim MSG2 As String = If(IsDBNull(rdW("tb1_MSG102")) = True, "", rdW("tb1_MSG102"))             ' 969 MSG
                    Dim MSG3 As String = If(IsDBNull(rdW("tb1_MSG103")) = True, "", rdW("tb1_MSG103"))             ' 975 MSG

                    ' The GETUB0 UPDATE first sets a fixed list of detail columns to zero and then
                    ' writes the derived values. None of the columns read as inputs from either
                    ' table is among those this method writes, so a second run for the same month
                    ' recomputes the same values as long as the previous month's G0B042 is
                    ' unchanged.
                    Dim SQL1 As String = "UPDATE GETUB0 SET "
                    SQL1 &= " G0B170 =  " & 0                 '37
                    SQL1 &= ",G0B171 =  " & 0
                    SQL1 &= ",G0B001 =  " & 0
                    SQL1 &= ",G0B172 =  " & 0
                    SQL1 &= ",G0B173 =  " & 0
                    SQL1 &= ",G0B002 =  " & 0
                    SQL1 &= ",G0B003 =  " & 0
                    SQL1 &= ",G0B004 =  " & 0
                    SQL1 &= ",G0B005 =  " & 0
                    SQL1 &= ",G0B006 =  " & 0
                    SQL1 &= ",G0B007 =  " & 0
                    SQL1 &= ",G0B008 =  " & 0
                    SQL1 &= ",G0B009 =  " & 0
                    SQL1 &= ",G0B010 =  " & 0
                    SQL1 &= ",G0B011 =  " & 0
                    SQL1 &= ",G0B012 =  " & 0
                    SQL1 &= ",G0B013 =  " & 0
                    SQL1 &= ",G0B014 =  " & 0
                    SQL1 &= ",G0B147 =  " & 0
                    SQL1 &= ",GYB3_1 =  " & 0
                    SQL1 &= ",GYB4_1 =  " & 0
                    SQL1 &= ",GYB5_1 =  " & 0
                    SQL1 &= ",GYB6_1 =  " & 0
                    SQL1 &= ",G0B015 =  " & 0
                    SQL1 &= ",G0B016 =  " & 0
                    SQL1 &= ",G0B017 =  " & 0
                    SQL1 &= ",G0B018 =  " & 0
                    SQL1 &= ",G0B019 =  " & 0
                    SQL1 &= ",G0B020 =  " & 0
                    SQL1 &= ",G0B026 =  " & 0
                    SQL1 &= ",G0B027 =  " & 0
                    SQL1 &= ",G0B029 =  " & 0
                    SQL1 &= ",G0B031 =  " & 0
                    SQL1 &= ",G0B032 =  " & 0
                    SQL1 &= ",G0B206 =  " & 0
                    SQL1 &= ",G0B212 =  " & 0
                    SQL1 &= ",G0B213 =  " & 0
                    SQL1 &= ",G0B216 =  " & 0
                    SQL1 &= ",GYB3_2 =  " & 0
                    SQL1 &= ",G0B193 =  " & 0
                    SQL1 &= ",G0B194 =  " & 0
                    SQL1 &= ",G0B196 =  " & 0
                    SQL1 &= ",G0B197 =  " & 0
                    SQL1 &= ",G0B214 =  " & 0
                    SQL1 &= ",G0B021 =  " & 0
                    SQL1 &= ",G0B176 =  " & 0
                    SQL1 &= ",G0B177 =  " & 0
                    SQL1 &= ",G0B022 =  " & 0
                    SQL1 &= ",G0B033 =  " & 0
                    SQL1 &= ",G0B208 =  " & 0
                    SQL1 &= ",G0B209 =  " & 0
                    SQL1 &= ",GYB4_2 =  " & 0
                    SQL1 &= ",GYB5_2 =  " & 0
                    SQL1 &= ",GYB6_2 =  " & 0
                    SQL1 &= ",G0B035 =  " & 0
                    SQL1 &= ",G0B187 =  " & 0
                    SQL1 &= ",G0B188 =  " & 0
                    SQL1 &= ",G0B189 =  " & 0
                    SQL1 &= ",G0B210 =  " & 0
                    SQL1 &= ",G0B211 =  " & 0
                    SQL1 &= ",G0B023 =  " & v37_43合計
                    SQL1 &= ",G0B030 =  " & v43_49合計
                    SQL1 &= ",G0B040 =  " & v71合計
                    SQL1 &= ",G0B190 =  " & _109_1_r
                    SQL1 &= ",G0B195 =  " & v111_1_r
                    SQL1 &= ",G0B034 =  " & 0
                    SQL1 &= ",G0B148 =  " & 0
                    SQL1 &= ",G0B198 =  " & 0
                    SQL1 &= ",G0B045 =  " & 0
                    SQL1 &= ",G0B046 =  " & 0
                    SQL1 &= ",G0B047 =  " & 0
                    SQL1 &= ",G0B048 =  " & 0
                    SQL1 &= ",G0B049 =  " & 0
                    SQL1 &= ",G0B151 =  " & 0
                    SQL1 &= ",G0B153 =  " & 0
                    SQL1 &= ",G0B051 =  " & 0
                    SQL1 &= ",G0B052 =  " & 0
                    SQL1 &= ",G0B053 =  " & 0
                    SQL1 &= ",G0B054 =  " & 0
                    SQL1 &= ",G0B055 =  " & 0
                    SQL1 &= ",G0B056 =  " & 0
                    SQL1 &= ",G0B155 =  " & 0
                    SQL1 &= ",G0B057 =  " & 0
                    SQL1 &= ",G0B058 =  " & 0
                    SQL1 &= ",G0B059 =  " & 0
                    SQL1 &= ",G0B060 =  " & 0
                    SQL1 &= ",G0B157 =  " & 0
                    SQL1 &= ",G0B061 =  " & 0
                    SQL1 &= ",G0B062 =  " & 0
                    SQL1 &= ",G0B178 =  " & 0
                    SQL1 &= ",G0B063 =  " & 0
                    SQL1 &= ",G0B064 =  " & 0
                    SQL1 &= ",G0B065 =  " & 0
                    SQL1 &= ",G0B184 =  " & 0
                    SQL1 &= ",G0B066 =  " & 0
                    SQL1 &= ",G0B067 =  " & 0
                    SQL1 &= ",G0B068 =  " & 0
                    SQL1 &= ",G0B069 =  " & 0
                    SQL1 &= ",G0B070 =  " & 0
                    SQL1 &= ",G0B086 =  " & 0
                    SQL1 &= ",G0B158 =  " & 0
                    SQL1 &= ",G0B087 =  " & 0
                    SQL1 &= ",G0B088 =  " & 0
                    SQL1 &= ",G0B089 =  " & 0
                    SQL1 &= ",G0B218 =  " & 0
                    SQL1 &= ",G0B219 =  " & 0
                    SQL1 &= ",G0B081 =  " & 0
                    SQL1 &= ",G0B082 =  " & 0
                    SQL1 &= ",G0B156 =  " & 0
                    SQL1 &= ",G0B083 =  " & 0
                    SQL1 &= ",G0B074 =  " & v128計
                    SQL1 &= ",G0B080 =  " & v149合計
                    SQL1 &= ",G0B085 =  " & v127_148_1合計
                    SQL1 &= ",G0B095 =  " & v170合計

                    SQL1 &= ",G0B041 =  " & v173
                    SQL1 &= ",G0B042 =  " & v42

                    ' G0B043 is normally the running total v173 + v42. Only when the year part of
                    ' NENDO differs from the year part of TUKI and TUKI's month is 05 is a
                    ' negative v173 replaced by 0, dropping v42 as well; a non-negative v173 still
                    ' adds v42. Example: NENDO in year Y and TUKI in May of Y+1 with v173 = −50
                    ' and v42 = 200 gives 0, while v173 = 30 gives 230; in any other month the
                    ' same figures give 150 and 230.
                    SQL1 &= ",G0B043 =  " & If(xdate.ToString("yyyyMMdd").ToString.Substring(0, 4) <> ydate.ToString("yyyyMMdd").ToString.Substring(0, 4) And ydate.ToString("yyyyMMdd").ToString.Substring(4, 2) = "05", If(v173 < 0, 0, v173 + v42), v173 + v42)

                    SQL1 &= ",G0B144 =  " & 0
                    SQL1 &= ",G0B145 =  " & 0
                    SQL1 &= ",G0B146 =  " & 0
                    SQL1 &= ",G0B199 =  " & 0
                    SQL1 &= ",G0B202 =  " & 0
                    SQL1 &= ",G0B100 =  " & v69
                    SQL1 &= ",G0B106 =  " & v77
                    SQL1 &= ",G0B108 =  " & v82_78_1
                    SQL1 &= ",G0B109 =  " & v82_78_2
                    SQL1 &= ",G0B110 =  " & k68_03 + k76_04
                    SQL1 &= ",G0B111 =  " & k68_04 + k76_05
                    'v82合計
                    SQL1 &= ",G0B112 =  " & v69 + v77
                    SQL1 &= ",G0B113 =  " & v82_78_3
                    SQL1 &= ",G0B118 =  " & k82_1 - k87_1 + k83_7 + k83_8
                    SQL1 &= ",G0B123 =  " & k87_7 - k87_6 + k83_7_r + k83_8_r
                    SQL1 &= ",G0B128 =  " & k84_7_1 - k84_7_2 + k84_4_3 + k84_4_4
                    SQL1 &= ",G0B133 =  " & k85_7_1 - k85_7_2 + k85_4_3 + k85_4_4
                    SQL1 &= ",G0B138 =  " & k94_7_1 - k94_7_2 + k94_4_3 + k94_4_4
                    SQL1 &= ",G0B163 =  " & k100_3 - k100_4 + k100_5 + k100_6
                    SQL1 &= ",G0B143 =  " & k102_0 - k102_1 + k102_2 + k102_3
                    SQL1 &= ",G0B182 =  " & k42_k - k46_k
                    ' RITU01 is G0B097 as a percentage of G0B096 − G0B101. A zero denominator
                    ' yields 0 without dividing. Otherwise the quotient × 100 is tested after
                    ' cm.Round(…, 2, 0) and replaced by 999.99 when that exceeds 999.99, and the
                    ' chosen value goes through cm.Round(…, 2, 0) once more. Example: 30 / (120 −
                    ' 20) × 100 = 30; 50 / (103 − 100) × 100 ≈ 1666.67, so 999.99 is stored. Only
                    ' the upper side is capped, so a negative denominator gives a negative rate.
                    SQL1 &= ",RITU01 =  " & cm.Round(If(k68_01 - k76_01 = 0, 0, If(cm.Round(k68_02 / (k68_01 - k76_01) * 100, 2, 0) > 999.99, 999.99, (k68_02 / (k68_01 - k76_01) * 100))), 2, 0)
                    ' RITU02 applies the same zero test and 999.99 cap to G0B103 as a percentage
                    ' of G0B102 − G0B107.
                    SQL1 &= ",RITU02 =  " & cm.Round(If(k76_02 - k78 = 0, 0, If(cm.Round(k76_03 / (k76_02 - k78) * 100, 2, 0) > 999.99, 999.99, (k76_03 / (k76_02 - k78) * 100))), 2, 0)
                    ' RITU03 uses the combined sums: (G0B097 + G0B103) as a percentage of (G0B096
                    ' + G0B102) − (G0B101 + G0B107), with the same zero test and cap.
                    SQL1 &= ",RITU03 =  " & cm.Round(If(v82_78_1 - v82_78_3 = 0, 0, If(cm.Round(v82_78_2 / (v82_78_1 - v82_78_3) * 100, 2, 0) > 999.99, 999.99, (v82_78_2 / (v82_78_1 - v82_78_3) * 100))), 2, 0)
                    ' Single quotes in the messages are doubled so that each message stays one SQL
                    ' string literal inside the UPDATE.
                    SQL1 &= ",MSG101 =  '" & Replace(MSG1, "'", "''") & "'"
                    SQL1 &= ",MSG102 =  '" & Replace(MSG2, "'", "''") & "'"
                    SQL1 &= ",MSG103 =  '" & Replace(MSG3, "'", "''") & "'"
                    ' The GETUB0 row is addressed by its own PKSEQ taken from the tb1_PKSEQ alias,
                    ' so only the row that was joined is changed.
                    SQL1 += " where PKSEQ = " & rdW("tb1_PKSEQ") & ";"

                    db.ExecuteSql(SQL1)

                    ' The GETUB02 UPDATE follows the same pattern, a fixed list of columns set to
                    ' zero followed by the derived values, and reuses SQL1 after the GETUB0
                    ' statement has run.
                    SQL1 = "UPDATE GETUB02 SET "
                    SQL1 &= " G0B225 =  " & 0
                    SQL1 &= ",G0B238 =  " & 0
                    SQL1 &= ",G0B239 =  " & 0
                    SQL1 &= ",G0B240 =  " & 0
                    SQL1 &= ",G0B242 =  " & 0
                    SQL1 &= ",G0B221 =  " & 0
                    SQL1 &= ",G0B293 =  " & 0
                    SQL1 &= ",G0B294 =  " & 0
                    SQL1 &= ",G0B295 =  " & 0
                    SQL1 &= ",G0B296 =  " & 0
                    SQL1 &= ",G0B297 =  " & 0
                    SQL1 &= ",G0B298 =  " & 0
                    SQL1 &= ",G0B300 =  " & 0
                    SQL1 &= ",G0B232 =  " & 0
                    SQL1 &= ",G0B233 =  " & 0
                    SQL1 &= ",G0B234 =  " & 0
                    SQL1 &= ",G0B301 =  " & 0
                    SQL1 &= ",G0B302 =  " & 0
                    SQL1 &= ",G0B303 =  " & 0
                    SQL1 &= ",G0B304 =  " & 0
                    SQL1 &= ",G0B299 =  " & v53合計
                    SQL1 &= ",G0B226 =  " & v55_69合計
                    SQL1 &= ",G0B235 =  " & k92_1
                    SQL1 &= ",G0B241 =  " & v92_97合計
                    SQL1 &= ",G0B330 =  " & k100r
                    SQL1 &= ",G0B244 =  " & k92_1 + v92_97合計 + k100r
                    SQL1 &= ",G0B332 =  " & k114r
                    ' Example: _109_1_r = 10, v111_1_r = 20 and k114r = 3 store 33 in G0B229,
                    ' while k114r alone is copied to G0B332.
                    SQL1 &= ",G0B229 =  " & _109_1_r + v111_1_r + k114r
                    SQL1 &= ",G0B305 =  " & 0
                    SQL1 &= ",G0B306 =  " & 0
                    SQL1 &= ",G0B247 =  " & 0
                    SQL1 &= ",G0B307 =  " & 0
                    SQL1 &= ",G0B308 =  " & 0
                    SQL1 &= ",G0B309 =  " & 0
                    SQL1 &= ",G0B310 =  " & 0
                    SQL1 &= ",G0B311 =  " & 0
                    SQL1 &= ",G0B312 =  " & 0
                    SQL1 &= ",G0B313 =  " & 0
                    SQL1 &= ",G0B314 =  " & 0
                    SQL1 &= ",G0B315 =  " & 0
                    SQL1 &= ",G0B317 =  " & 0
                    SQL1 &= ",G0B325 =  " & 0
                    SQL1 &= ",G0B318 =  " & 0
                    SQL1 &= ",G0B319 =  " & 0
                    SQL1 &= ",G0B320 =  " & 0
                    SQL1 &= ",G0B321 =  " & 0
                    SQL1 &= ",G0B322 =  " & 0
                    SQL1 &= ",G0B323 =  " & 0
                    SQL1 &= ",G0B250 =  " & v150合計
                    SQL1 &= ",G0B253 =  " & v152合計
                    SQL1 &= ",G0B316 =  " & v166合計
                    SQL1 &= ",G0B256 =  " & v168合計
                    SQL1 &= ",G0B258 =  " & v43
                    SQL1 &= ",G0B260 =  " & v43 + k45
                    SQL1 &= ",G0B257 =  " & k0折線0加7_01 + k0折線0加7_02
                    SQL1 &= ",G0B282 =  " & k146_147_a1 - k146_147_a2 + k146_147_a3 + k146_147_a4
                    SQL1 &= ",G0B285 =  " & v603_kk803_1 - v603_kk803_2
                    SQL1 &= ",G0B288 =  " & v603_kk803_3 - v603_kk803_4
                    ' The GETUB02 row is addressed by the tb2_PKSEQ alias, the partner of the
                    ' GETUB0 row updated just before.
                    SQL1 += " where PKSEQ = " & rdW("tb2_PKSEQ") & ";"

                    db.ExecuteSql(SQL1)

                Loop

            End If

            ' Reached only after every selected row has had both of its UPDATE statements run.
            bln = True

        Catch ex As Exception
            ' Any failure, from the query, a conversion, Refer2 or an UPDATE, is rethrown with
            ' "GB0更82 " in front of the message and the original exception kept as the inner
            ' exception.
            Throw New Exception("GB0更82 " & ex.Message, ex)

        Finally
            ' The reader is disposed on success and on failure alike; the Nothing check covers the
            ' case where ExecuteSql2 threw before rdW was assigned.
            If rdW IsNot Nothing Then rdW.Dispose()
        End Try

        Return bln

    End Function


End Class
