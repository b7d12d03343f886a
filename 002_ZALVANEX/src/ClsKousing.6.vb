' Rebuilds one month's derived columns in GETUB0 and in the GETUB02 row joined to it, for the
' NENDO, month, TCD and insurer selection held in gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
' so those values must be set before GB0更92 is called. One wide select pulls both halves of every
' pair through an ODBC reader. The loop copies the needed amounts into locals and asks Refer2 for
' the previous month's carry. It then builds two UPDATE statements by string concatenation and
' runs them through db.ExecuteSql. The GETUB0 statement always runs before the GETUB02 statement
' for the same pair.
Imports System.Data.Odbc
Imports System.Math
Imports System.Web

Partial Public Class ClsKousing

    ''' <summary>
    ''' Recalculates each joined GETUB0/GETUB02 row pair for one month. It zeroes detail columns and
    ''' writes subtotals, totals, the carry, the difference and the ratios. It returns True once
    ''' every matched pair is written, including when nothing matches. Any failure is rethrown with
    ''' the message prefixed "GB0更82", so a caller never receives False.
    ''' </summary>
    Public Function GB0更92(gikbn1 As Integer) As Boolean
        ' This is declared outside the Try and starts as Nothing so the Finally can tell whether
        ' ExecuteSql2 ever handed back a reader.
        Dim red As OdbcDataReader = Nothing
        ' The function's return variable starts False and is switched to True only once the loop
        ' has finished.
        GB0更92 = False
        Dim sql As String
        ' Every column gets a tb1_ or tb2_ alias because both tables share names such as PKSEQ,
        ' NENDO and TUKI. The loop fetches by these aliases, so renaming an alias means changing
        ' the matching red(...) lookup too.
        sql = "select "
        ' Both primary keys are selected because each half of the pair is updated separately
        ' through its own PKSEQ.
        sql += " tb1.PKSEQ as tb1_PKSEQ"
        sql += ",tb2.PKSEQ as tb2_PKSEQ"
        ' NENDO, TUKI, TCD and HCD are taken from tb1 only; the join condition makes the GETUB02
        ' copies equal to them.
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
        sql += ",tb1.G0B026 as tb1_G0B026"
        sql += ",tb1.G0B027 as tb1_G0B027"
        sql += ",tb1.G0B029 as tb1_G0B029"
        sql += ",tb1.G0B031 as tb1_G0B031"
        sql += ",tb1.G0B032 as tb1_G0B032"
        sql += ",tb1.G0B206 as tb1_G0B206"
        sql += ",tb1.G0B212 as tb1_G0B212"
        sql += ",tb1.G0B213 as tb1_G0B213"
        sql += ",tb1.G0B216 as tb1_G0B216"
        sql += ",tb1.GYB3_2 as tb1_GYB3_2"
        sql += ",tb1.G0B193 as tb1_G0B193"
        sql += ",tb1.G0B194 as tb1_G0B194"
        sql += ",tb1.G0B196 as tb1_G0B196"
        sql += ",tb1.G0B197 as tb1_G0B197"
        sql += ",tb1.G0B214 as tb1_G0B214"
        sql += ",tb1.G0B021 as tb1_G0B021"
        sql += ",tb1.G0B176 as tb1_G0B176"
        sql += ",tb1.G0B177 as tb1_G0B177"
        sql += ",tb1.G0B022 as tb1_G0B022"
        sql += ",tb1.G0B033 as tb1_G0B033"
        sql += ",tb1.G0B208 as tb1_G0B208"
        sql += ",tb1.G0B209 as tb1_G0B209"
        sql += ",tb1.GYB4_2 as tb1_GYB4_2"
        sql += ",tb1.GYB5_2 as tb1_GYB5_2"
        sql += ",tb1.GYB6_2 as tb1_GYB6_2"
        sql += ",tb1.G0B035 as tb1_G0B035"
        sql += ",tb1.G0B187 as tb1_G0B187"
        sql += ",tb1.G0B188 as tb1_G0B188"
        sql += ",tb1.G0B189 as tb1_G0B189"
        sql += ",tb1.G0B210 as tb1_G0B210"
        sql += ",tb1.G0B211 as tb1_G0B211"
        sql += ",tb1.G0B174 as tb1_G0B174"
        sql += ",tb1.G0B175 as tb1_G0B175"
        sql += ",tb1.G0B023 as tb1_G0B023"
        sql += ",tb1.G0B024 as tb1_G0B024"
        sql += ",tb1.G0B025 as tb1_G0B025"
        sql += ",tb1.G0B205 as tb1_G0B205"
        sql += ",tb1.G0B028 as tb1_G0B028"
        sql += ",tb1.G0B030 as tb1_G0B030"
        sql += ",tb1.G0B207 as tb1_G0B207"
        sql += ",tb1.G0B215 as tb1_G0B215"
        sql += ",tb1.G0B037 as tb1_G0B037"
        sql += ",tb1.G0B039 as tb1_G0B039"
        sql += ",tb1.G0B036 as tb1_G0B036"
        sql += ",tb1.G0B038 as tb1_G0B038"
        sql += ",tb1.G0B040 as tb1_G0B040"
        sql += ",tb1.G0B186 as tb1_G0B186"
        sql += ",tb1.G0B190 as tb1_G0B190"
        sql += ",tb1.G0B191 as tb1_G0B191"
        sql += ",tb1.G0B192 as tb1_G0B192"
        sql += ",tb1.G0B195 as tb1_G0B195"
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
        sql += ",tb1.G0B089 as tb1_G0B089"
        sql += ",tb1.G0B218 as tb1_G0B218"
        sql += ",tb1.G0B219 as tb1_G0B219"
        sql += ",tb1.G0B081 as tb1_G0B081"
        sql += ",tb1.G0B082 as tb1_G0B082"
        sql += ",tb1.G0B156 as tb1_G0B156"
        sql += ",tb1.G0B083 as tb1_G0B083"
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
        sql += ",tb1.G0B084 as tb1_G0B084"
        sql += ",tb1.G0B085 as tb1_G0B085"
        sql += ",tb1.G0B179 as tb1_G0B179"
        sql += ",tb1.G0B217 as tb1_G0B217"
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
        sql += ",tb1.G0B200 as tb1_G0B200"
        sql += ",tb1.G0B201 as tb1_G0B201"
        sql += ",tb1.G0B144 as tb1_G0B144"
        sql += ",tb1.G0B145 as tb1_G0B145"
        sql += ",tb1.G0B146 as tb1_G0B146"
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
        sql += ",tb1.G0B180 as tb1_G0B180"
        sql += ",tb1.G0B181 as tb1_G0B181"
        sql += ",tb1.G0B182 as tb1_G0B182"
        ' The stored ratios are selected with the amounts, but the loop recomputes RITU01 to
        ' RITU03 from the amounts rather than reading these values.
        sql += ",tb1.RITU01 as tb1_RITU01"
        sql += ",tb1.RITU02 as tb1_RITU02"
        sql += ",tb1.RITU03 as tb1_RITU03"
        sql += ",tb1.GYB7_1 as tb1_GYB7_1"
        sql += ",tb1.GYB7_2 as tb1_GYB7_2"
        sql += ",tb1.GYB8_1 as tb1_GYB8_1"
        sql += ",tb1.GYB8_2 as tb1_GYB8_2"
        sql += ",tb1.GYB9_1 as tb1_GYB9_1"
        ' The three message columns are read so the UPDATE can write them back with quotes
        ' escaped; apart from null becoming an empty string, their text is unchanged.
        sql += ",tb1.MSG101 as tb1_MSG101"
        sql += ",tb1.MSG102 as tb1_MSG102"
        sql += ",tb1.MSG103 as tb1_MSG103"
        sql += ",tb2.G0B225 as tb2_G0B225"
        sql += ",tb2.G0B238 as tb2_G0B238"
        sql += ",tb2.G0B239 as tb2_G0B239"
        sql += ",tb2.G0B240 as tb2_G0B240"
        sql += ",tb2.G0B242 as tb2_G0B242"
        sql += ",tb2.G0B221 as tb2_G0B221"
        sql += ",tb2.G0B293 as tb2_G0B293"
        sql += ",tb2.G0B294 as tb2_G0B294"
        sql += ",tb2.G0B295 as tb2_G0B295"
        sql += ",tb2.G0B296 as tb2_G0B296"
        sql += ",tb2.G0B297 as tb2_G0B297"
        sql += ",tb2.G0B298 as tb2_G0B298"
        sql += ",tb2.G0B300 as tb2_G0B300"
        sql += ",tb2.G0B232 as tb2_G0B232"
        sql += ",tb2.G0B233 as tb2_G0B233"
        sql += ",tb2.G0B234 as tb2_G0B234"
        sql += ",tb2.G0B301 as tb2_G0B301"
        sql += ",tb2.G0B302 as tb2_G0B302"
        sql += ",tb2.G0B303 as tb2_G0B303"
        sql += ",tb2.G0B304 as tb2_G0B304"
        sql += ",tb2.G0B220 as tb2_G0B220"
        sql += ",tb2.G0B222 as tb2_G0B222"
        sql += ",tb2.G0B328 as tb2_G0B328"
        sql += ",tb2.G0B223 as tb2_G0B223"
        sql += ",tb2.G0B224 as tb2_G0B224"
        sql += ",tb2.G0B299 as tb2_G0B299"
        sql += ",tb2.G0B226 as tb2_G0B226"
        sql += ",tb2.G0B231 as tb2_G0B231"
        sql += ",tb2.G0B235 as tb2_G0B235"
        sql += ",tb2.G0B236 as tb2_G0B236"
        sql += ",tb2.G0B237 as tb2_G0B237"
        sql += ",tb2.G0B329 as tb2_G0B329"
        sql += ",tb2.G0B241 as tb2_G0B241"
        sql += ",tb2.G0B243 as tb2_G0B243"
        sql += ",tb2.G0B330 as tb2_G0B330"
        sql += ",tb2.G0B244 as tb2_G0B244"
        sql += ",tb2.G0B331 as tb2_G0B331"
        sql += ",tb2.G0B228 as tb2_G0B228"
        sql += ",tb2.G0B332 as tb2_G0B332"
        sql += ",tb2.G0B229 as tb2_G0B229"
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
        sql += ",tb2.G0B317 as tb2_G0B317"
        sql += ",tb2.G0B325 as tb2_G0B325"
        sql += ",tb2.G0B318 as tb2_G0B318"
        sql += ",tb2.G0B319 as tb2_G0B319"
        sql += ",tb2.G0B320 as tb2_G0B320"
        sql += ",tb2.G0B321 as tb2_G0B321"
        sql += ",tb2.G0B322 as tb2_G0B322"
        sql += ",tb2.G0B323 as tb2_G0B323"
        sql += ",tb2.G0B246 as tb2_G0B246"
        sql += ",tb2.G0B248 as tb2_G0B248"
        sql += ",tb2.G0B249 as tb2_G0B249"
        sql += ",tb2.G0B250 as tb2_G0B250"
        sql += ",tb2.G0B251 as tb2_G0B251"
        sql += ",tb2.G0B252 as tb2_G0B252"
        sql += ",tb2.G0B253 as tb2_G0B253"
        sql += ",tb2.G0B254 as tb2_G0B254"
        sql += ",tb2.G0B255 as tb2_G0B255"
        sql += ",tb2.G0B316 as tb2_G0B316"
        sql += ",tb2.G0B256 as tb2_G0B256"
        sql += ",tb2.G0B333 as tb2_G0B333"
        sql += ",tb2.G0B334 as tb2_G0B334"
        sql += ",tb2.G0B258 as tb2_G0B258"
        sql += ",tb2.G0B259 as tb2_G0B259"
        sql += ",tb2.G0B260 as tb2_G0B260"
        sql += ",tb2.G0B257 as tb2_G0B257"
        sql += ",tb2.G0B278 as tb2_G0B278"
        sql += ",tb2.G0B279 as tb2_G0B279"
        sql += ",tb2.G0B280 as tb2_G0B280"
        sql += ",tb2.G0B281 as tb2_G0B281"
        sql += ",tb2.G0B282 as tb2_G0B282"
        sql += ",tb2.G0B283 as tb2_G0B283"
        sql += ",tb2.G0B284 as tb2_G0B284"
        sql += ",tb2.G0B285 as tb2_G0B285"
        sql += ",tb2.G0B286 as tb2_G0B286"
        sql += ",tb2.G0B287 as tb2_G0B287"
        sql += ",tb2.G0B288 as tb2_G0B288"
        sql += ",tb2.G0B479 as tb2_G0B479"
        sql += ",tb2.G0B480 as tb2_G0B480"
        sql += ",tb2.G0B481 as tb2_G0B481"
        sql += ",tb2.G0B487 as tb2_G0B487"
        sql += ",tb2.G0B491 as tb2_G0B491"
        sql += ",tb2.G0B492 as tb2_G0B492"
        sql += ",tb2.G0B494 as tb2_G0B494"
        sql += ",tb2.G0B495 as tb2_G0B495"
        sql += ",tb2.G0B496 as tb2_G0B496"
        sql += ",tb2.G0B497 as tb2_G0B497"
        sql += ",tb2.G0B498 as tb2_G0B498"
        sql += ",tb2.G0B499 as tb2_G0B499"
        sql += ",tb2.G0B500 as tb2_G0B500"
        sql += ",tb2.G0B501 as tb2_G0B501"
        sql += ",tb2.G0B502 as tb2_G0B502"
        sql += ",tb2.G0B503 as tb2_G0B503"
        sql += ",tb2.G0B504 as tb2_G0B504"
        sql += ",tb2.G0B505 as tb2_G0B505"
        sql += ",tb2.G0B506 as tb2_G0B506"
        sql += ",tb2.G0B507 as tb2_G0B507"
        sql += ",tb2.G0B534 as tb2_G0B534"
        sql += ",tb2.G0B535 as tb2_G0B535"
        sql += ",tb2.G0B536 as tb2_G0B536"
        sql += ",tb2.G0B537 as tb2_G0B537"
        sql += ",tb2.G0B538 as tb2_G0B538"
        sql += ",tb2.G0B539 as tb2_G0B539"
        ' GETUB0 drives the query. The where clause filters only tb1 columns, so GETUB02 rows are
        ' picked purely through the join keys.
        sql += " from GETUB0 as tb1"
        ' The inner join skips any GETUB0 row without a GETUB02 row on all four keys, so such rows
        ' are never recalculated. If several GETUB02 rows match one key, the GETUB0 row is
        ' rewritten once per match and the values from the last match stay.
        sql += " inner join GETUB02 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TUKI =  tb2.TUKI and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' gikbn1 = 0 takes only insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gikbn1 = 1 takes every insurer whose 保険者マスタ
        ' row has SEL = 1, and any other value matches no row. Both modes keep HCD within 300 to
        ' 887 and one TCD. They also keep one NENDO at or after a fixed lower bound, and the
        ' single month gﾈﾝｹﾞﾂ, since the between has equal bounds.
        sql += " " & " where tb1.NENDO >= '2026/01/01' and tb1.NENDO ='" & gﾈﾝﾄﾞ & "' and tb1.TUKI between '" & gﾈﾝｹﾞﾂ & "' and '" & gﾈﾝｹﾞﾂ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and ((tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and " & gikbn1.ToString & " = 0) or ((select SEL from 保険者マスタ where TCD = tb1.TCD and HCD = tb1.HCD) = 1 and " & gikbn1.ToString & " = 1)) and tb1.HCD between 300 and 887;"
        ' The query and every update share this one Try, so a failure at any pair ends the whole
        ' run. This method issues no rollback, so pairs updated before the failure keep whatever
        ' the earlier ExecuteSql calls wrote.
        Try

            ' The reader stays open for the whole loop. The per-pair UPDATE statements are run
            ' while it is still positioned on the pair, which is why red(...) can be read again
            ' for the PKSEQ values.
            red = db.ExecuteSql2(sql)
            ' With no matching pair, the loop is skipped and control falls straight through to the
            ' True result.
            If red.HasRows Then
                ' Each Read moves to one joined pair. All values of the pair are captured into
                ' locals before either UPDATE string is built.
                Do While red.Read
                    ' Every amount read below is converted straight to Decimal with no DBNull
                    ' check. A null amount therefore raises an exception, which the Catch wraps
                    ' and rethrows. Only MSG101, MSG102 and MSG103 allow null.
                    Dim w_tb1_NENDO As DateTime = red("tb1_NENDO")
                    ' TUKI is kept as a DateTime so the May rule can format it as yyyyMMdd. The
                    ' raw field is passed to DateAdd for the previous-month lookup, so January
                    ' steps back to December of the prior calendar year while NENDO stays the
                    ' same.
                    Dim w_tb1_TUKI As DateTime = red("tb1_TUKI")
                    ' TCD and HCD are spliced into the previous-month criteria as unquoted
                    ' numbers, the same way the main where clause compares them.
                    Dim w_tb1_TCD As Decimal = red("tb1_TCD")
                    Dim w_tb1_HCD As Decimal = red("tb1_HCD")
                    ' Neither UPDATE rewrites G0B174, G0B175, G0B220 or G0B479, so G0B023 is
                    ' rebuilt from the same inputs on every run.
                    Dim w_tb1_G0B174 As Decimal = red("tb1_G0B174")
                    Dim w_tb2_G0B220 As Decimal = red("tb2_G0B220")
                    Dim w_tb1_G0B175 As Decimal = red("tb1_G0B175")
                    Dim w_tb2_G0B479 As Decimal = red("tb2_G0B479")
                    ' Sums two GETUB0 columns (G0B174, G0B175) and two GETUB02 columns (G0B220,
                    ' G0B479) into GETUB0.G0B023. Example: 10 + 2 + 3 + 1 = 16.
                    Dim w_総件数 As Decimal = w_tb1_G0B174 + w_tb2_G0B220 + w_tb1_G0B175 + w_tb2_G0B479
                    ' Neither statement changes these six amounts, so G0B030 ends up holding their
                    ' current sum.
                    Dim w_tb1_G0B024 As Decimal = red("tb1_G0B024")
                    Dim w_tb1_G0B025 As Decimal = red("tb1_G0B025")
                    Dim w_tb1_G0B205 As Decimal = red("tb1_G0B205")
                    Dim w_tb2_G0B222 As Decimal = red("tb2_G0B222")
                    Dim w_tb1_G0B028 As Decimal = red("tb1_G0B028")
                    Dim w_tb2_G0B328 As Decimal = red("tb2_G0B328")
                    ' Mixes GETUB0 and GETUB02 amounts and is written to GETUB0.G0B030.
                    Dim w_総金額 As Decimal = w_tb1_G0B024 + w_tb1_G0B025 + w_tb1_G0B205 + w_tb2_G0B222 + w_tb1_G0B028 + w_tb2_G0B328
                    ' G0B223 and G0B494 go straight into 総費用額 without a subtotal of their own, and
                    ' they stay untouched in GETUB02.
                    Dim w_tb2_G0B223 As Decimal = red("tb2_G0B223")
                    Dim w_tb2_G0B494 As Decimal = red("tb2_G0B494")
                    Dim w_tb2_G0B224 As Decimal = red("tb2_G0B224")
                    Dim w_tb1_G0B207 As Decimal = red("tb1_G0B207")
                    ' 小計 is stored in GETUB02.G0B299 and is also a term of 総費用額. Example: G0B224 =
                    ' 40 and G0B207 = 60 give 100.
                    Dim w_小計 As Decimal = w_tb2_G0B224 + w_tb1_G0B207
                    Dim w_tb1_G0B215 As Decimal = red("tb1_G0B215")
                    ' G0B215, G0B037 and G0B039 are the remaining GETUB0 terms of 総費用額. G0B036 and
                    ' G0B038 further down are added only to 当月集計.
                    Dim w_tb1_G0B037 As Decimal = red("tb1_G0B037")
                    Dim w_tb1_G0B039 As Decimal = red("tb1_G0B039")
                    ' Includes 総件数 and 総金額 as terms and is written to GETUB02.G0B226. 当月集計 below
                    ' adds G0B036 and G0B038 on top of it and goes to GETUB0.G0B040.
                    Dim w_総費用額 As Decimal = w_総件数 + w_総金額 + w_tb2_G0B223 + w_tb2_G0B494 + w_小計 + w_tb1_G0B215 + w_tb1_G0B037 + w_tb1_G0B039
                    Dim w_tb1_G0B036 As Decimal = red("tb1_G0B036")
                    Dim w_tb1_G0B038 As Decimal = red("tb1_G0B038")
                    ' Example: 総費用額 = 900, G0B036 = 70 and G0B038 = 30 give 1000. That 1000 is
                    ' stored in G0B040 and is the minuend of G0B041.
                    Dim w_当月集計 As Decimal = w_総費用額 + w_tb1_G0B036 + w_tb1_G0B038
                    ' G0B231 is copied into G0B235 and is also reused as the first term of G0B244.
                    Dim w_tb2_G0B231 As Decimal = red("tb2_G0B231")
                    Dim w_tb2_G0B236 As Decimal = red("tb2_G0B236")
                    Dim w_tb2_G0B237 As Decimal = red("tb2_G0B237")
                    Dim w_tb2_G0B329 As Decimal = red("tb2_G0B329")
                    ' 小計２ goes to G0B241. Example: 5 + 7 + 8 = 20.
                    Dim w_小計２ As Decimal = w_tb2_G0B236 + w_tb2_G0B237 + w_tb2_G0B329
                    ' G0B243 is copied into G0B330 and is the last term of G0B244.
                    Dim w_tb2_G0B243 As Decimal = red("tb2_G0B243")
                    ' G0B186 is copied to GETUB0.G0B190 and is also added into GETUB02.G0B229.
                    Dim w_tb1_G0B186 As Decimal = red("tb1_G0B186")
                    Dim w_tb1_G0B191 As Decimal = red("tb1_G0B191")
                    Dim w_tb1_G0B192 As Decimal = red("tb1_G0B192")
                    ' G0B331 is the only GETUB02 term in 小計３; the other two terms are GETUB0
                    ' columns.
                    Dim w_tb2_G0B331 As Decimal = red("tb2_G0B331")
                    ' G0B186 is copied to G0B190, and 小計３ goes to G0B195. Both feed GETUB02.G0B229
                    ' together with G0B228.
                    Dim w_小計３ As Decimal = w_tb1_G0B191 + w_tb1_G0B192 + w_tb2_G0B331
                    ' G0B228 is copied to G0B332 and is also summed into G0B229.
                    Dim w_tb2_G0B228 As Decimal = red("tb2_G0B228")
                    ' G0B480 is copied to G0B481 and is the first term of G0B487.
                    Dim w_tb2_G0B480 As Decimal = red("tb2_G0B480")
                    Dim w_tb2_G0B495 As Decimal = red("tb2_G0B495")
                    Dim w_tb2_G0B496 As Decimal = red("tb2_G0B496")
                    Dim w_tb2_G0B497 As Decimal = red("tb2_G0B497")
                    ' 小計４ goes to G0B498 and is the middle term of G0B487. Example: 3 + 4 + 5 =
                    ' 12.
                    Dim w_小計４ As Decimal = w_tb2_G0B495 + w_tb2_G0B496 + w_tb2_G0B497
                    ' G0B499 is copied to G0B500 and is the last term of G0B487.
                    Dim w_tb2_G0B499 As Decimal = red("tb2_G0B499")
                    ' G0B071 is added straight into 総明細 rather than through any subtotal.
                    Dim w_tb1_G0B071 As Decimal = red("tb1_G0B071")
                    Dim w_tb1_G0B072 As Decimal = red("tb1_G0B072")
                    Dim w_tb1_G0B073 As Decimal = red("tb1_G0B073")
                    ' 小計1 is stored in G0B074 and is the first term of 小計5. Example: 25 + 15 = 40.
                    Dim w_小計1 As Decimal = w_tb1_G0B072 + w_tb1_G0B073
                    Dim w_tb1_G0B075 As Decimal = red("tb1_G0B075")
                    ' G0B246 is the only GETUB02 value in 小計5; every other term of 小計5 is a GETUB0
                    ' column.
                    Dim w_tb2_G0B246 As Decimal = red("tb2_G0B246")
                    Dim w_tb1_G0B152 As Decimal = red("tb1_G0B152")
                    Dim w_tb1_G0B154 As Decimal = red("tb1_G0B154")
                    Dim w_tb1_G0B077 As Decimal = red("tb1_G0B077")
                    Dim w_tb1_G0B078 As Decimal = red("tb1_G0B078")
                    Dim w_tb1_G0B079 As Decimal = red("tb1_G0B079")
                    ' 小計5 already contains 小計1 (G0B072 + G0B073). 小計6 adds G0B084 to it, so after
                    ' the update G0B085 = G0B080 + G0B084.
                    Dim w_小計5 As Decimal = w_小計1 + w_tb1_G0B075 + w_tb2_G0B246 + w_tb1_G0B152 + w_tb1_G0B154 + w_tb1_G0B077 + w_tb1_G0B078 + w_tb1_G0B079
                    Dim w_tb1_G0B084 As Decimal = red("tb1_G0B084")
                    ' 総明細 uses 小計6, not 小計5. G0B084 therefore counts toward the detail total
                    ' exactly once.
                    Dim w_小計6 As Decimal = w_小計5 + w_tb1_G0B084
                    Dim w_tb2_G0B248 As Decimal = red("tb2_G0B248")
                    Dim w_tb2_G0B249 As Decimal = red("tb2_G0B249")
                    Dim w_tb2_G0B501 As Decimal = red("tb2_G0B501")
                    ' 小計7 is written to GETUB02.G0B250 and is also a term of 総明細.
                    Dim w_小計7 As Decimal = w_tb2_G0B248 + w_tb2_G0B249 + w_tb2_G0B501
                    Dim w_tb2_G0B251 As Decimal = red("tb2_G0B251")
                    Dim w_tb2_G0B252 As Decimal = red("tb2_G0B252")
                    ' 小計8 is written to GETUB02.G0B253 and is a term of 総明細. Example: 12 + 8 = 20.
                    Dim w_小計8 As Decimal = w_tb2_G0B251 + w_tb2_G0B252
                    Dim w_tb1_G0B179 As Decimal = red("tb1_G0B179")
                    ' G0B502 is kept out of 小計9 and added to 総明細 separately, so G0B505 holds only
                    ' G0B503 + G0B504.
                    Dim w_tb2_G0B502 As Decimal = red("tb2_G0B502")
                    Dim w_tb2_G0B503 As Decimal = red("tb2_G0B503")
                    Dim w_tb2_G0B504 As Decimal = red("tb2_G0B504")
                    Dim w_小計9 As Decimal = w_tb2_G0B503 + w_tb2_G0B504
                    ' G0B217 is another direct term of 総明細.
                    Dim w_tb1_G0B217 As Decimal = red("tb1_G0B217")
                    Dim w_tb1_G0B090 As Decimal = red("tb1_G0B090")
                    Dim w_tb2_G0B254 As Decimal = red("tb2_G0B254")
                    Dim w_tb2_G0B255 As Decimal = red("tb2_G0B255")
                    ' 小計10 mixes GETUB0.G0B090 with two GETUB02 columns and is written to
                    ' GETUB02.G0B316.
                    Dim w_小計10 As Decimal = w_tb1_G0B090 + w_tb2_G0B254 + w_tb2_G0B255
                    ' G0B091 and G0B093 are the last direct terms of 総明細.
                    Dim w_tb1_G0B091 As Decimal = red("tb1_G0B091")
                    Dim w_tb1_G0B093 As Decimal = red("tb1_G0B093")
                    ' This is written to GETUB02.G0B256. Together with G0B185, G0B094 and G0B092
                    ' it forms 小計11, which is written to GETUB0.G0B095.
                    Dim w_総明細 As Decimal = w_tb1_G0B071 + w_小計6 + w_小計7 + w_小計8 + w_tb1_G0B179 + w_tb2_G0B502 + w_小計9 + w_tb1_G0B217 + w_小計10 + w_tb1_G0B091 + w_tb1_G0B093
                    Dim w_tb1_G0B185 As Decimal = red("tb1_G0B185")
                    Dim w_tb1_G0B094 As Decimal = red("tb1_G0B094")
                    Dim w_tb1_G0B092 As Decimal = red("tb1_G0B092")
                    ' Example: 総明細 = 1100, G0B185 = 50, G0B094 = 60 and G0B092 = 40 give 1250,
                    ' which is stored in G0B095.
                    Dim w_小計11 As Decimal = w_総明細 + w_tb1_G0B185 + w_tb1_G0B094 + w_tb1_G0B092
                    ' This can be negative; after the update it equals G0B040 (当月集計) minus G0B095
                    ' (小計11). Example: 当月集計 = 1000 and 小計11 = 1250 give -250. That negative value
                    ' is what the May rule for G0B043 clamps.
                    Dim w_tb1_G0B041 As Decimal = w_当月集計 - w_小計11
                    ' G0B044 is this month's own addition to the carry. It is used exactly as
                    ' stored, and neither UPDATE rewrites it.
                    Dim w_tb1_G0B044 As Decimal = red("tb1_G0B044")
                    ' This is last month's G0B042 for the same NENDO, TCD and HCD, found by
                    ' stepping TUKI back one month. It is read from the table, not computed in
                    ' this run, so months must be recalculated in order. Rerunning an earlier
                    ' month after a later one leaves the later month's G0B042 built on the old
                    ' value until that month is run again.
                    Dim w_前T1 As Decimal = Refer2("GETUB0", "G0B042", "NENDO = '" & w_tb1_NENDO & "' And TUKI = '" & DateAdd("m", -1, red("tb1_TUKI")) & "' And TCD = " & w_tb1_TCD & " And HCD = " & w_tb1_HCD, "")
                    ' This is a running carry: G0B042 = this month's G0B044 + last month's G0B042.
                    ' Example: G0B044 = 120 and a previous G0B042 of 480 give 600, which next
                    ' month's run reads back in turn.
                    Dim w_tb1_G0B042 As Decimal = w_tb1_G0B044 + w_前T1
                    ' 小計12 goes to GETUB02.G0B258. G0B260 adds G0B259 to the same three terms.
                    Dim w_tb2_G0B333 As Decimal = red("tb2_G0B333")
                    Dim w_tb2_G0B334 As Decimal = red("tb2_G0B334")
                    Dim w_tb2_G0B506 As Decimal = red("tb2_G0B506")
                    Dim w_小計12 As Decimal = w_tb2_G0B333 + w_tb2_G0B334 + w_tb2_G0B506
                    Dim w_tb2_G0B259 As Decimal = red("tb2_G0B259")
                    Dim w_tb1_G0B200 As Decimal = red("tb1_G0B200")
                    Dim w_tb1_G0B201 As Decimal = red("tb1_G0B201")
                    ' G0B507 plus G0B491 is written to G0B492. Example: 30 + 70 = 100.
                    Dim w_tb2_G0B507 As Decimal = red("tb2_G0B507")
                    Dim w_tb2_G0B491 As Decimal = red("tb2_G0B491")
                    ' G0B096 to G0B105 and G0B107 drive the G0B100 to G0B113 block and all three
                    ' ratios. None of them is rewritten, so a rerun reproduces the same block.
                    Dim w_tb1_G0B096 As Decimal = red("tb1_G0B096")
                    Dim w_tb1_G0B097 As Decimal = red("tb1_G0B097")
                    Dim w_tb1_G0B098 As Decimal = red("tb1_G0B098")
                    Dim w_tb1_G0B099 As Decimal = red("tb1_G0B099")
                    ' G0B098 is not subtracted here; it is summed with G0B104 into G0B110 instead.
                    ' Example: 500 - 100 - 20 = 380 goes to G0B100.
                    Dim w_小計13 As Decimal = w_tb1_G0B096 - w_tb1_G0B097 - w_tb1_G0B099
                    ' G0B101 plays no part in 小計13. It is subtracted only in the RITU01
                    ' denominator and is summed with G0B107 into 小計17.
                    Dim w_tb1_G0B101 As Decimal = red("tb1_G0B101")
                    Dim w_tb1_G0B102 As Decimal = red("tb1_G0B102")
                    Dim w_tb1_G0B103 As Decimal = red("tb1_G0B103")
                    Dim w_tb1_G0B104 As Decimal = red("tb1_G0B104")
                    Dim w_tb1_G0B105 As Decimal = red("tb1_G0B105")
                    ' This follows the same pattern as 小計13. G0B104 is left out here and summed
                    ' into G0B110.
                    Dim w_小計14 As Decimal = w_tb1_G0B102 - w_tb1_G0B103 - w_tb1_G0B105
                    ' G0B107 does for the second column set what G0B101 does for the first: it is
                    ' subtracted in the RITU02 denominator and summed into 小計17.
                    Dim w_tb1_G0B107 As Decimal = red("tb1_G0B107")
                    ' 小計15, 小計16 and 小計17 pair the two column sets side by side: 096 with 102, 097
                    ' with 103, and 101 with 107. Example: 300 + 200 = 500, 50 + 30 = 80 and 100 +
                    ' 60 = 160. These give RITU03 = 80 / (500 - 160) * 100, about 23.53.
                    Dim w_小計15 As Decimal = w_tb1_G0B096 + w_tb1_G0B102
                    Dim w_小計16 As Decimal = w_tb1_G0B097 + w_tb1_G0B103
                    Dim w_小計17 As Decimal = w_tb1_G0B101 + w_tb1_G0B107
                    ' Each run of four values read from here on feeds one of the seven formulas
                    ' for G0B118, G0B123, G0B128, G0B133, G0B138, G0B163 and G0B143.
                    Dim w_tb1_G0B114 As Decimal = red("tb1_G0B114")
                    Dim w_tb1_G0B115 As Decimal = red("tb1_G0B115")
                    Dim w_tb1_G0B116 As Decimal = red("tb1_G0B116")
                    Dim w_tb1_G0B117 As Decimal = red("tb1_G0B117")
                    Dim w_tb1_G0B119 As Decimal = red("tb1_G0B119")
                    Dim w_tb1_G0B120 As Decimal = red("tb1_G0B120")
                    Dim w_tb1_G0B121 As Decimal = red("tb1_G0B121")
                    Dim w_tb1_G0B122 As Decimal = red("tb1_G0B122")
                    Dim w_tb1_G0B124 As Decimal = red("tb1_G0B124")
                    Dim w_tb1_G0B125 As Decimal = red("tb1_G0B125")
                    Dim w_tb1_G0B126 As Decimal = red("tb1_G0B126")
                    Dim w_tb1_G0B127 As Decimal = red("tb1_G0B127")
                    Dim w_tb1_G0B129 As Decimal = red("tb1_G0B129")
                    Dim w_tb1_G0B130 As Decimal = red("tb1_G0B130")
                    Dim w_tb1_G0B131 As Decimal = red("tb1_G0B131")
                    Dim w_tb1_G0B132 As Decimal = red("tb1_G0B132")
                    Dim w_tb1_G0B134 As Decimal = red("tb1_G0B134")
                    Dim w_tb1_G0B135 As Decimal = red("tb1_G0B135")
                    Dim w_tb1_G0B136 As Decimal = red("tb1_G0B136")
                    Dim w_tb1_G0B137 As Decimal = red("tb1_G0B137")
                    ' G0B278 to G0B281 feed G0B282 with the same minus-the-second-term pattern as
                    ' the GETUB0 groups, but entirely within GETUB02.
                    Dim w_tb2_G0B278 As Decimal = red("tb2_G0B278")
                    Dim w_tb2_G0B279 As Decimal = red("tb2_G0B279")
                    Dim w_tb2_G0B280 As Decimal = red("tb2_G0B280")
                    Dim w_tb2_G0B281 As Decimal = red("tb2_G0B281")
                    Dim w_tb1_G0B159 As Decimal = red("tb1_G0B159")
                    Dim w_tb1_G0B160 As Decimal = red("tb1_G0B160")
                    Dim w_tb1_G0B161 As Decimal = red("tb1_G0B161")
                    Dim w_tb1_G0B162 As Decimal = red("tb1_G0B162")
                    Dim w_tb1_G0B139 As Decimal = red("tb1_G0B139")
                    Dim w_tb1_G0B140 As Decimal = red("tb1_G0B140")
                    Dim w_tb1_G0B141 As Decimal = red("tb1_G0B141")
                    Dim w_tb1_G0B142 As Decimal = red("tb1_G0B142")
                    ' G0B283 with G0B284, and G0B286 with G0B287, are simple differences written
                    ' to G0B285 and G0B288. Example: 90 - 15 = 75.
                    Dim w_tb2_G0B283 As Decimal = red("tb2_G0B283")
                    Dim w_tb2_G0B284 As Decimal = red("tb2_G0B284")
                    Dim w_tb2_G0B286 As Decimal = red("tb2_G0B286")
                    Dim w_tb2_G0B287 As Decimal = red("tb2_G0B287")
                    ' G0B180 minus G0B181 goes to G0B182, so a larger G0B181 leaves a negative
                    ' value there.
                    Dim w_tb1_G0B180 As Decimal = red("tb1_G0B180")
                    Dim w_tb1_G0B181 As Decimal = red("tb1_G0B181")
                    ' G0B534 - G0B535 goes to G0B536, and G0B537 - G0B538 goes to G0B539. Neither
                    ' difference is clamped.
                    Dim w_tb2_G0B534 As Decimal = red("tb2_G0B534")
                    Dim w_tb2_G0B535 As Decimal = red("tb2_G0B535")
                    Dim w_tb2_G0B537 As Decimal = red("tb2_G0B537")
                    Dim w_tb2_G0B538 As Decimal = red("tb2_G0B538")
                    ' A null message is read as an empty string and written back that way, so
                    ' after the update the column holds an empty string rather than null.
                    Dim w_tb1_MSG101 As String = If(IsDBNull(red("tb1_MSG101")), "", red("tb1_MSG101"))
                    Dim w_tb1_MSG102 As String = If(IsDBNull(red("tb1_MSG102")), "", red("tb1_MSG102"))
                    Dim w_tb1_MSG103 As String = If(IsDBNull(red("tb1_MSG103")), "", red("tb1_MSG103"))
                    ' None of the columns zeroed in these statements is an input to any value
                    ' computed here. No column written here is read back from the same row.
                    ' Together these make rerunning the same month give the same result. Zeroing a
                    ' column that feeds a total would make a second run lose that amount.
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
                    sql += ",G0B026 =  " & 0
                    sql += ",G0B027 =  " & 0
                    sql += ",G0B029 =  " & 0
                    sql += ",G0B031 =  " & 0
                    sql += ",G0B032 =  " & 0
                    sql += ",G0B206 =  " & 0
                    sql += ",G0B212 =  " & 0
                    sql += ",G0B213 =  " & 0
                    sql += ",G0B216 =  " & 0
                    sql += ",GYB3_2 =  " & 0
                    sql += ",G0B193 =  " & 0
                    sql += ",G0B194 =  " & 0
                    sql += ",G0B196 =  " & 0
                    sql += ",G0B197 =  " & 0
                    sql += ",G0B214 =  " & 0
                    sql += ",G0B021 =  " & 0
                    sql += ",G0B176 =  " & 0
                    sql += ",G0B177 =  " & 0
                    sql += ",G0B022 =  " & 0
                    sql += ",G0B033 =  " & 0
                    sql += ",G0B208 =  " & 0
                    sql += ",G0B209 =  " & 0
                    sql += ",GYB4_2 =  " & 0
                    sql += ",GYB5_2 =  " & 0
                    sql += ",GYB6_2 =  " & 0
                    sql += ",G0B035 =  " & 0
                    sql += ",G0B187 =  " & 0
                    sql += ",G0B188 =  " & 0
                    sql += ",G0B189 =  " & 0
                    sql += ",G0B210 =  " & 0
                    sql += ",G0B211 =  " & 0
                    ' The computed values are interleaved with the zero assignments. Their order
                    ' inside SET does not matter, because every right-hand side is a literal
                    ' already built from the locals.
                    sql += ",G0B023 =  " & w_総件数
                    sql += ",G0B030 =  " & w_総金額
                    ' G0B040 receives 当月集計, the value G0B041 is derived from.
                    sql += ",G0B040 =  " & w_当月集計
                    ' G0B190 is set to the G0B186 value read from the same row, so both columns
                    ' hold the same number afterwards.
                    sql += ",G0B190 =  " & w_tb1_G0B186
                    sql += ",G0B195 =  " & w_小計３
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
                    sql += ",G0B089 =  " & 0
                    sql += ",G0B218 =  " & 0
                    sql += ",G0B219 =  " & 0
                    sql += ",G0B081 =  " & 0
                    sql += ",G0B082 =  " & 0
                    sql += ",G0B156 =  " & 0
                    sql += ",G0B083 =  " & 0
                    ' G0B074, G0B080 and G0B085 form a chain: G0B080 contains G0B074 as a term,
                    ' and G0B085 contains G0B080.
                    sql += ",G0B074 =  " & w_小計1
                    sql += ",G0B080 =  " & w_小計5
                    sql += ",G0B085 =  " & w_小計6
                    ' G0B095 is the subtrahend of the G0B041 written on the next line.
                    sql += ",G0B095 =  " & w_小計11
                    ' G0B041 and G0B042 are both stored alongside G0B043, which combines them
                    ' under the May rule.
                    sql += ",G0B041 =  " & w_tb1_G0B041
                    ' The G0B042 stored here is the value next month's run reads back as its 前T1.
                    sql += ",G0B042 =  " & w_tb1_G0B042
                    ' G0B043 is normally G0B041 + G0B042. The exception is when TUKI is month "05"
                    ' and its year differs from NENDO's year. Then a negative G0B041 forces the
                    ' whole value to 0, which also drops the carried-over G0B042. Example: with
                    ' G0B041 = -300 and G0B042 = 500, that May stores 0 and any other month stores
                    ' 200. With G0B041 = 300, both paths give 800. The year test compares the
                    ' first four characters of the yyyyMMdd text, and the month test compares
                    ' characters five and six.
                    sql += ",G0B043 =  " & If(w_tb1_NENDO.ToString("yyyyMMdd").ToString.Substring(0, 4) <> w_tb1_TUKI.ToString("yyyyMMdd").ToString.Substring(0, 4) And w_tb1_TUKI.ToString("yyyyMMdd").ToString.Substring(4, 2) = "05", If(w_tb1_G0B041 < 0, 0, w_tb1_G0B041 + w_tb1_G0B042), w_tb1_G0B041 + w_tb1_G0B042)
                    ' This is a second group of zeroed GETUB0 columns, placed between the carry
                    ' columns and the G0B100 block.
                    sql += ",G0B144 =  " & 0
                    sql += ",G0B145 =  " & 0
                    sql += ",G0B146 =  " & 0
                    sql += ",G0B199 =  " & 0
                    sql += ",G0B202 =  " & 0
                    ' G0B100 holds 小計13 and G0B106 holds 小計14; G0B112, written a few lines later,
                    ' is their sum.
                    sql += ",G0B100 =  " & w_小計13
                    sql += ",G0B106 =  " & w_小計14
                    ' G0B108, G0B109 and G0B113 hold 小計15, 小計16 and 小計17, the parts RITU03 is
                    ' built from.
                    sql += ",G0B108 =  " & w_小計15
                    sql += ",G0B109 =  " & w_小計16
                    ' G0B110 and G0B111 add the two column sets pairwise. Example: G0B098 = 10 and
                    ' G0B104 = 6 give 16.
                    sql += ",G0B110 =  " & w_tb1_G0B098 + w_tb1_G0B104
                    sql += ",G0B111 =  " & w_tb1_G0B099 + w_tb1_G0B105
                    ' Example: 小計13 = 380 and 小計14 = 120 give 500.
                    sql += ",G0B112 =  " & w_小計13 + w_小計14
                    sql += ",G0B113 =  " & w_小計17
                    ' Only the second term is subtracted: 1000 - 200 + 50 + 30 = 880. The next six
                    ' columns follow the same pattern on their own groups of four.
                    sql += ",G0B118 =  " & w_tb1_G0B114 - w_tb1_G0B115 + w_tb1_G0B116 + w_tb1_G0B117
                    sql += ",G0B123 =  " & w_tb1_G0B119 - w_tb1_G0B120 + w_tb1_G0B121 + w_tb1_G0B122
                    sql += ",G0B128 =  " & w_tb1_G0B124 - w_tb1_G0B125 + w_tb1_G0B126 + w_tb1_G0B127
                    sql += ",G0B133 =  " & w_tb1_G0B129 - w_tb1_G0B130 + w_tb1_G0B131 + w_tb1_G0B132
                    sql += ",G0B138 =  " & w_tb1_G0B134 - w_tb1_G0B135 + w_tb1_G0B136 + w_tb1_G0B137
                    sql += ",G0B163 =  " & w_tb1_G0B159 - w_tb1_G0B160 + w_tb1_G0B161 + w_tb1_G0B162
                    sql += ",G0B143 =  " & w_tb1_G0B139 - w_tb1_G0B140 + w_tb1_G0B141 + w_tb1_G0B142
                    ' Unlike the four-term groups above, G0B182 is a two-term difference.
                    sql += ",G0B182 =  " & w_tb1_G0B180 - w_tb1_G0B181
                    ' The ratio is G0B097 / (G0B096 - G0B101) * 100, rounded to two places with
                    ' MidpointRounding.ToEven. A zero denominator yields 0 instead of dividing.
                    ' The cap test looks at the rounded ratio and substitutes 999.99 when it is
                    ' larger. There is no lower bound, so a negative denominator gives a negative
                    ' ratio. Example: 50 / (300 - 100) * 100 = 25, while 20 / (101 - 100) * 100 =
                    ' 2000 is stored as 999.99.
                    sql += ",RITU01 =  " & cm.Round(If(w_tb1_G0B096 - w_tb1_G0B101 = 0, 0, If(cm.Round(w_tb1_G0B097 / (w_tb1_G0B096 - w_tb1_G0B101) * 100, 2, MidpointRounding.ToEven) > 999.99, 999.99, w_tb1_G0B097 / (w_tb1_G0B096 - w_tb1_G0B101) * 100)), 2, MidpointRounding.ToEven)
                    ' This uses the same rule as RITU01, with G0B103 over G0B102 minus G0B107.
                    sql += ",RITU02 =  " & cm.Round(If(w_tb1_G0B102 - w_tb1_G0B107 = 0, 0, If(cm.Round(w_tb1_G0B103 / (w_tb1_G0B102 - w_tb1_G0B107) * 100, 2, MidpointRounding.ToEven) > 999.99, 999.99, w_tb1_G0B103 / (w_tb1_G0B102 - w_tb1_G0B107) * 100)), 2, MidpointRounding.ToEven)
                    ' This uses the same rule over the combined columns: 小計16 / (小計15 - 小計17) *
                    ' 100. That is (G0B097 + G0B103) / ((G0B096 + G0B102) - (G0B101 + G0B107)) *
                    ' 100, matching the G0B109, G0B108 and G0B113 written above.
                    sql += ",RITU03 =  " & cm.Round(If(w_小計15 - w_小計17 = 0, 0, If(cm.Round(w_小計16 / (w_小計15 - w_小計17) * 100, 2, MidpointRounding.ToEven) > 999.99, 999.99, w_小計16 / (w_小計15 - w_小計17) * 100)), 2, MidpointRounding.ToEven)
                    ' Single quotes are doubled so that text containing an apostrophe stays one
                    ' SQL string literal.
                    sql += ",MSG101 =  '" & Replace(w_tb1_MSG101, "'", "''") & "'"
                    sql += ",MSG102 =  '" & Replace(w_tb1_MSG102, "'", "''") & "'"
                    sql += ",MSG103 =  '" & Replace(w_tb1_MSG103, "'", "''") & "'"
                    ' Each pair is updated by primary key. The GETUB0 row is written before its
                    ' GETUB02 partner.
                    sql += " where PKSEQ = " & red("tb1_PKSEQ") & ";"

                    ' The GETUB0 statement runs first. If it throws, the GETUB02 statement for the
                    ' same pair is never built, and the Catch ends the whole run.
                    db.ExecuteSql(sql)

                    ' The reader is still on the same pair here, so the values captured earlier in
                    ' this iteration are reused rather than fetched again.
                    sql = "UPDATE GETUB02 SET "
                    sql += " G0B225 =  " & 0
                    sql += ",G0B238 =  " & 0
                    sql += ",G0B239 =  " & 0
                    sql += ",G0B240 =  " & 0
                    sql += ",G0B242 =  " & 0
                    sql += ",G0B221 =  " & 0
                    sql += ",G0B293 =  " & 0
                    sql += ",G0B294 =  " & 0
                    sql += ",G0B295 =  " & 0
                    sql += ",G0B296 =  " & 0
                    sql += ",G0B297 =  " & 0
                    sql += ",G0B298 =  " & 0
                    sql += ",G0B300 =  " & 0
                    sql += ",G0B232 =  " & 0
                    sql += ",G0B233 =  " & 0
                    sql += ",G0B234 =  " & 0
                    sql += ",G0B301 =  " & 0
                    sql += ",G0B302 =  " & 0
                    sql += ",G0B303 =  " & 0
                    sql += ",G0B304 =  " & 0
                    ' G0B299 receives 小計, which is also folded into the G0B226 on the next line,
                    ' so G0B226 already includes it.
                    sql += ",G0B299 =  " & w_小計
                    ' GETUB02.G0B226 gets 総費用額 itself, while GETUB0.G0B040 gets that value plus
                    ' G0B036 and G0B038.
                    sql += ",G0B226 =  " & w_総費用額
                    sql += ",G0B235 =  " & w_tb2_G0B231
                    ' Example: G0B231 = 10, 小計２ = 20 and G0B243 = 5 make G0B244 = 35.
                    sql += ",G0B241 =  " & w_小計２
                    sql += ",G0B330 =  " & w_tb2_G0B243
                    ' After the update G0B244 equals G0B235 + G0B241 + G0B330, because those three
                    ' columns receive the same parts.
                    sql += ",G0B244 =  " & w_tb2_G0B231 + w_小計２ + w_tb2_G0B243
                    ' G0B332 receives G0B228, the last of the three parts of G0B229.
                    sql += ",G0B332 =  " & w_tb2_G0B228
                    ' The parts of this total live in both tables. After the update GETUB02.G0B229
                    ' equals GETUB0.G0B190 + GETUB0.G0B195 + GETUB02.G0B332.
                    sql += ",G0B229 =  " & w_tb1_G0B186 + w_小計３ + w_tb2_G0B228
                    ' This second GETUB02 zero group is not read anywhere else in this method.
                    sql += ",G0B305 =  " & 0
                    sql += ",G0B306 =  " & 0
                    sql += ",G0B247 =  " & 0
                    sql += ",G0B307 =  " & 0
                    sql += ",G0B308 =  " & 0
                    sql += ",G0B309 =  " & 0
                    sql += ",G0B310 =  " & 0
                    sql += ",G0B311 =  " & 0
                    sql += ",G0B312 =  " & 0
                    sql += ",G0B313 =  " & 0
                    sql += ",G0B314 =  " & 0
                    sql += ",G0B315 =  " & 0
                    sql += ",G0B317 =  " & 0
                    sql += ",G0B325 =  " & 0
                    sql += ",G0B318 =  " & 0
                    sql += ",G0B319 =  " & 0
                    sql += ",G0B320 =  " & 0
                    sql += ",G0B321 =  " & 0
                    sql += ",G0B322 =  " & 0
                    sql += ",G0B323 =  " & 0
                    ' G0B250, G0B253 and G0B316 keep 小計7, 小計8 and 小計10, and each of these is also
                    ' inside the 総明細 stored in G0B256.
                    sql += ",G0B250 =  " & w_小計7
                    sql += ",G0B253 =  " & w_小計8
                    sql += ",G0B316 =  " & w_小計10
                    sql += ",G0B256 =  " & w_総明細
                    ' Example: 小計12 = 10 + 20 + 30 = 60 is stored here, and G0B259 = 15 makes
                    ' G0B260 = 75.
                    sql += ",G0B258 =  " & w_小計12
                    ' After the update this equals G0B258 + G0B259.
                    sql += ",G0B260 =  " & w_tb2_G0B333 + w_tb2_G0B334 + w_tb2_G0B506 + w_tb2_G0B259
                    ' This GETUB02 column is filled from two GETUB0 columns, G0B200 and G0B201.
                    sql += ",G0B257 =  " & w_tb1_G0B200 + w_tb1_G0B201
                    ' Example: 100 - 40 + 20 + 10 = 90.
                    sql += ",G0B282 =  " & w_tb2_G0B278 - w_tb2_G0B279 + w_tb2_G0B280 + w_tb2_G0B281
                    sql += ",G0B285 =  " & w_tb2_G0B283 - w_tb2_G0B284
                    sql += ",G0B288 =  " & w_tb2_G0B286 - w_tb2_G0B287
                    ' G0B481 copies G0B480, so the first part of G0B487 can also be seen on its
                    ' own.
                    sql += ",G0B481 =  " & w_tb2_G0B480
                    ' After the update this equals G0B481 + G0B498 + G0B500.
                    sql += ",G0B487 =  " & w_tb2_G0B480 + w_小計４ + w_tb2_G0B499
                    sql += ",G0B492 =  " & w_tb2_G0B507 + w_tb2_G0B491
                    sql += ",G0B498 =  " & w_小計４
                    sql += ",G0B500 =  " & w_tb2_G0B499
                    sql += ",G0B505 =  " & w_小計9
                    ' Either difference may be negative, because no clamp is applied.
                    sql += ",G0B536 =  " & w_tb2_G0B534 - w_tb2_G0B535
                    sql += ",G0B539 =  " & w_tb2_G0B537 - w_tb2_G0B538
                    ' The GETUB02 row is addressed by its own PKSEQ from the join, not by the four
                    ' shared keys.
                    sql += " where PKSEQ = " & red("tb2_PKSEQ") & ";"
                    ' An exception here leaves this pair's GETUB0 row already updated while its
                    ' GETUB02 row is not.
                    db.ExecuteSql(sql)
                Loop
            End If
            ' This line is reached only after Read has returned False, so True means every pair
            ' the select returned was written.
            GB0更92 = True
        Catch ex As Exception
            ' The original exception is passed on as InnerException, which keeps its type and
            ' stack. Callers see only a plain Exception at the top level.
            Throw New Exception("GB0更82 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both the success and the failure path.
            If red IsNot Nothing Then red.Dispose()
        End Try

    End Function


End Class
