' Recomputes the derived total, difference and ratio columns of matching GETUB0 and GETUB02 rows
' and writes them back one row pair at a time, setting a fixed set of columns to zero on the way.
' GB0更101 builds a single SELECT that joins the two tables on NENDO, TUKI, TCD and HCD and filters
' on the class-level values gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ together with the
' gikbn1 mode, so those values must be set before the call. For each row of the reader from
' db.ExecuteSql2 it derives the figures in memory and then issues two UPDATE statements through
' db.ExecuteSql, each keyed by that table's PKSEQ. G0B042 is built on the stored G0B042 of the
' previous month through Refer2, so each month's result depends on the month before it already
' holding the right value.
Imports System.Math
Imports CoreLib
Imports System.Data.Odbc.OdbcDataReader
Imports System.Net.Mail
Imports System.Data.SqlClient

Partial Public Class ClsKousing


    ''' <summary>
    ''' Returns True once every selected row pair has been recalculated and written back, including
    ''' when nothing matches. With gikbn1 = 0 only the insurer row in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is processed, and
    ''' with gikbn1 = 1 every HCD whose 保険者マスタ row has SEL = 1 is processed. Any other value
    ''' satisfies neither branch of the WHERE clause, so no rows are selected and the method still
    ''' returns True. Failures do not return False; they are rethrown as a new Exception.
    ''' </summary>
    Public Function GB0更101(ByVal gikbn1 As Integer) As Boolean
        ' The reader starts as Nothing so the Finally block can tell whether db.ExecuteSql2 ever
        ' returned one before it disposes it.
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        ' The result stays False until the loop has finished. The Catch block rethrows instead of
        ' returning, so callers see either True or an exception.
        GB0更101 = False
        Dim strSQL As String
        Dim err As String

        ' The strSQL variable is reused later for each UPDATE statement, so this SELECT text only
        ' lives until db.ExecuteSql2 has run. Every column gets a tb1_ or tb2_ alias so that
        ' columns with the same name in both tables, such as PKSEQ, can be read apart by name in
        ' the loop.
        strSQL = "select "
        strSQL += " tb1.PKSEQ as tb1_PKSEQ"
        ' The GETUB02 key is carried along because the second UPDATE targets its row by PKSEQ
        ' instead of by the four join columns.
        strSQL += ",tb2.PKSEQ as tb2_PKSEQ"
        ' NENDO and TUKI are read back as Date values. Their year and month parts decide the
        ' G0B043 case, and TUKI also sets the month used for the previous-month G0B042 lookup.
        strSQL += ",tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TUKI as tb1_TUKI"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.DIV as tb1_DIV"
        strSQL += ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL += ",tb1.G0B170 as tb1_G0B170"
        strSQL += ",tb1.G0B171 as tb1_G0B171"
        strSQL += ",tb1.G0B001 as tb1_G0B001"
        strSQL += ",tb1.G0B172 as tb1_G0B172"
        strSQL += ",tb1.G0B173 as tb1_G0B173"
        strSQL += ",tb1.G0B002 as tb1_G0B002"
        strSQL += ",tb1.G0B003 as tb1_G0B003"
        strSQL += ",tb1.G0B004 as tb1_G0B004"
        strSQL += ",tb1.G0B005 as tb1_G0B005"
        strSQL += ",tb1.G0B006 as tb1_G0B006"
        strSQL += ",tb1.G0B007 as tb1_G0B007"
        strSQL += ",tb1.G0B008 as tb1_G0B008"
        strSQL += ",tb1.G0B009 as tb1_G0B009"
        strSQL += ",tb1.G0B010 as tb1_G0B010"
        strSQL += ",tb1.G0B011 as tb1_G0B011"
        strSQL += ",tb1.G0B012 as tb1_G0B012"
        strSQL += ",tb1.G0B013 as tb1_G0B013"
        strSQL += ",tb1.G0B014 as tb1_G0B014"
        strSQL += ",tb1.G0B147 as tb1_G0B147"
        strSQL += ",tb1.GYB3_1 as tb1_GYB3_1"
        strSQL += ",tb1.GYB4_1 as tb1_GYB4_1"
        strSQL += ",tb1.GYB5_1 as tb1_GYB5_1"
        strSQL += ",tb1.GYB6_1 as tb1_GYB6_1"
        strSQL += ",tb1.G0B015 as tb1_G0B015"
        strSQL += ",tb1.G0B016 as tb1_G0B016"
        strSQL += ",tb1.G0B017 as tb1_G0B017"
        strSQL += ",tb1.G0B018 as tb1_G0B018"
        strSQL += ",tb1.G0B019 as tb1_G0B019"
        strSQL += ",tb1.G0B020 as tb1_G0B020"
        strSQL += ",tb1.G0B024 as tb1_G0B024"
        strSQL += ",tb1.G0B025 as tb1_G0B025"
        strSQL += ",tb1.G0B205 as tb1_G0B205"
        strSQL += ",tb1.G0B026 as tb1_G0B026"
        strSQL += ",tb1.G0B027 as tb1_G0B027"
        strSQL += ",tb1.G0B028 as tb1_G0B028"
        strSQL += ",tb1.G0B029 as tb1_G0B029"
        strSQL += ",tb1.G0B031 as tb1_G0B031"
        strSQL += ",tb1.G0B032 as tb1_G0B032"
        strSQL += ",tb1.G0B206 as tb1_G0B206"
        strSQL += ",tb1.G0B212 as tb1_G0B212"
        strSQL += ",tb1.G0B213 as tb1_G0B213"
        strSQL += ",tb1.G0B215 as tb1_G0B215"
        strSQL += ",tb1.G0B216 as tb1_G0B216"
        strSQL += ",tb1.GYB3_2 as tb1_GYB3_2"
        strSQL += ",tb1.G0B191 as tb1_G0B191"
        strSQL += ",tb1.G0B192 as tb1_G0B192"
        strSQL += ",tb1.G0B193 as tb1_G0B193"
        strSQL += ",tb1.G0B194 as tb1_G0B194"
        strSQL += ",tb1.G0B195 as tb1_G0B195"
        strSQL += ",tb1.G0B196 as tb1_G0B196"
        strSQL += ",tb1.G0B197 as tb1_G0B197"
        strSQL += ",tb1.G0B214 as tb1_G0B214"
        ' G0B174 to G0B177 are the GETUB0 inputs that, together with G0B220 and G0B221 from
        ' GETUB02, make up G0B021 and G0B022 in the loop.
        strSQL += ",tb1.G0B174 as tb1_G0B174"
        strSQL += ",tb1.G0B175 as tb1_G0B175"
        strSQL += ",tb1.G0B021 as tb1_G0B021"
        strSQL += ",tb1.G0B176 as tb1_G0B176"
        strSQL += ",tb1.G0B177 as tb1_G0B177"
        strSQL += ",tb1.G0B022 as tb1_G0B022"
        strSQL += ",tb1.G0B023 as tb1_G0B023"
        strSQL += ",tb1.G0B030 as tb1_G0B030"
        strSQL += ",tb1.G0B207 as tb1_G0B207"
        strSQL += ",tb1.G0B033 as tb1_G0B033"
        strSQL += ",tb1.G0B208 as tb1_G0B208"
        strSQL += ",tb1.G0B209 as tb1_G0B209"
        strSQL += ",tb1.GYB4_2 as tb1_GYB4_2"
        strSQL += ",tb1.GYB5_2 as tb1_GYB5_2"
        strSQL += ",tb1.GYB6_2 as tb1_GYB6_2"
        strSQL += ",tb1.G0B035 as tb1_G0B035"
        strSQL += ",tb1.G0B037 as tb1_G0B037"
        strSQL += ",tb1.G0B039 as tb1_G0B039"
        ' G0B036 and G0B038 are added on top of the G0B226 total to give G0B040, while G0B035,
        ' G0B037 and G0B039 go into G0B226 itself.
        strSQL += ",tb1.G0B036 as tb1_G0B036"
        strSQL += ",tb1.G0B038 as tb1_G0B038"
        strSQL += ",tb1.G0B040 as tb1_G0B040"
        ' G0B186 and G0B188 are copied into G0B187 and G0B189, and their sum becomes G0B190.
        strSQL += ",tb1.G0B186 as tb1_G0B186"
        strSQL += ",tb1.G0B187 as tb1_G0B187"
        strSQL += ",tb1.G0B188 as tb1_G0B188"
        strSQL += ",tb1.G0B189 as tb1_G0B189"
        strSQL += ",tb1.G0B190 as tb1_G0B190"
        strSQL += ",tb1.G0B210 as tb1_G0B210"
        strSQL += ",tb1.G0B211 as tb1_G0B211"
        strSQL += ",tb1.G0B034 as tb1_G0B034"
        strSQL += ",tb1.G0B148 as tb1_G0B148"
        strSQL += ",tb1.G0B198 as tb1_G0B198"
        strSQL += ",tb1.G0B045 as tb1_G0B045"
        strSQL += ",tb1.G0B046 as tb1_G0B046"
        strSQL += ",tb1.G0B047 as tb1_G0B047"
        strSQL += ",tb1.G0B048 as tb1_G0B048"
        strSQL += ",tb1.G0B049 as tb1_G0B049"
        strSQL += ",tb1.G0B151 as tb1_G0B151"
        strSQL += ",tb1.G0B153 as tb1_G0B153"
        strSQL += ",tb1.G0B051 as tb1_G0B051"
        strSQL += ",tb1.G0B052 as tb1_G0B052"
        strSQL += ",tb1.G0B053 as tb1_G0B053"
        strSQL += ",tb1.G0B054 as tb1_G0B054"
        strSQL += ",tb1.G0B055 as tb1_G0B055"
        strSQL += ",tb1.G0B056 as tb1_G0B056"
        strSQL += ",tb1.G0B155 as tb1_G0B155"
        strSQL += ",tb1.G0B057 as tb1_G0B057"
        strSQL += ",tb1.G0B058 as tb1_G0B058"
        strSQL += ",tb1.G0B059 as tb1_G0B059"
        strSQL += ",tb1.G0B060 as tb1_G0B060"
        strSQL += ",tb1.G0B157 as tb1_G0B157"
        strSQL += ",tb1.G0B061 as tb1_G0B061"
        strSQL += ",tb1.G0B062 as tb1_G0B062"
        strSQL += ",tb1.G0B178 as tb1_G0B178"
        strSQL += ",tb1.G0B063 as tb1_G0B063"
        strSQL += ",tb1.G0B064 as tb1_G0B064"
        strSQL += ",tb1.G0B065 as tb1_G0B065"
        strSQL += ",tb1.G0B184 as tb1_G0B184"
        strSQL += ",tb1.G0B066 as tb1_G0B066"
        strSQL += ",tb1.G0B067 as tb1_G0B067"
        strSQL += ",tb1.G0B068 as tb1_G0B068"
        strSQL += ",tb1.G0B069 as tb1_G0B069"
        strSQL += ",tb1.G0B070 as tb1_G0B070"
        strSQL += ",tb1.G0B086 as tb1_G0B086"
        strSQL += ",tb1.G0B158 as tb1_G0B158"
        strSQL += ",tb1.G0B087 as tb1_G0B087"
        strSQL += ",tb1.G0B088 as tb1_G0B088"
        strSQL += ",tb1.G0B179 as tb1_G0B179"
        strSQL += ",tb1.G0B089 as tb1_G0B089"
        strSQL += ",tb1.G0B217 as tb1_G0B217"
        strSQL += ",tb1.G0B218 as tb1_G0B218"
        strSQL += ",tb1.G0B219 as tb1_G0B219"
        strSQL += ",tb1.G0B200 as tb1_G0B200"
        strSQL += ",tb1.G0B071 as tb1_G0B071"
        strSQL += ",tb1.G0B072 as tb1_G0B072"
        strSQL += ",tb1.G0B073 as tb1_G0B073"
        strSQL += ",tb1.G0B074 as tb1_G0B074"
        strSQL += ",tb1.G0B075 as tb1_G0B075"
        strSQL += ",tb1.G0B152 as tb1_G0B152"
        strSQL += ",tb1.G0B154 as tb1_G0B154"
        strSQL += ",tb1.G0B077 as tb1_G0B077"
        strSQL += ",tb1.G0B078 as tb1_G0B078"
        strSQL += ",tb1.G0B079 as tb1_G0B079"
        strSQL += ",tb1.G0B080 as tb1_G0B080"
        strSQL += ",tb1.G0B081 as tb1_G0B081"
        strSQL += ",tb1.G0B082 as tb1_G0B082"
        strSQL += ",tb1.G0B156 as tb1_G0B156"
        strSQL += ",tb1.G0B083 as tb1_G0B083"
        strSQL += ",tb1.G0B084 as tb1_G0B084"
        strSQL += ",tb1.G0B085 as tb1_G0B085"
        strSQL += ",tb1.G0B090 as tb1_G0B090"
        strSQL += ",tb1.G0B091 as tb1_G0B091"
        strSQL += ",tb1.G0B093 as tb1_G0B093"
        strSQL += ",tb1.G0B185 as tb1_G0B185"
        strSQL += ",tb1.G0B094 as tb1_G0B094"
        strSQL += ",tb1.G0B092 as tb1_G0B092"
        strSQL += ",tb1.G0B095 as tb1_G0B095"
        ' G0B044 is read without a typed local and is added straight to the previous month's
        ' G0B042 to form the new G0B042.
        strSQL += ",tb1.G0B041 as tb1_G0B041"
        strSQL += ",tb1.G0B042 as tb1_G0B042"
        strSQL += ",tb1.G0B043 as tb1_G0B043"
        strSQL += ",tb1.G0B044 as tb1_G0B044"
        strSQL += ",tb1.G0B201 as tb1_G0B201"
        strSQL += ",tb1.G0B144 as tb1_G0B144"
        strSQL += ",tb1.G0B145 as tb1_G0B145"
        strSQL += ",tb1.G0B146 as tb1_G0B146"
        strSQL += ",tb1.G0B180 as tb1_G0B180"
        strSQL += ",tb1.G0B181 as tb1_G0B181"
        strSQL += ",tb1.G0B182 as tb1_G0B182"
        strSQL += ",tb1.G0B199 as tb1_G0B199"
        strSQL += ",tb1.G0B202 as tb1_G0B202"
        ' G0B096 to G0B107 are the inputs for the differences G0B100 and G0B106, the combined
        ' figures G0B108 to G0B113 and the three RITU ratios.
        strSQL += ",tb1.G0B096 as tb1_G0B096"
        strSQL += ",tb1.G0B097 as tb1_G0B097"
        strSQL += ",tb1.G0B098 as tb1_G0B098"
        strSQL += ",tb1.G0B099 as tb1_G0B099"
        strSQL += ",tb1.G0B100 as tb1_G0B100"
        strSQL += ",tb1.G0B101 as tb1_G0B101"
        strSQL += ",tb1.G0B102 as tb1_G0B102"
        strSQL += ",tb1.G0B103 as tb1_G0B103"
        strSQL += ",tb1.G0B104 as tb1_G0B104"
        strSQL += ",tb1.G0B105 as tb1_G0B105"
        strSQL += ",tb1.G0B106 as tb1_G0B106"
        strSQL += ",tb1.G0B107 as tb1_G0B107"
        strSQL += ",tb1.G0B108 as tb1_G0B108"
        strSQL += ",tb1.G0B109 as tb1_G0B109"
        strSQL += ",tb1.G0B110 as tb1_G0B110"
        strSQL += ",tb1.G0B111 as tb1_G0B111"
        strSQL += ",tb1.G0B112 as tb1_G0B112"
        strSQL += ",tb1.G0B113 as tb1_G0B113"
        strSQL += ",tb1.G0B114 as tb1_G0B114"
        strSQL += ",tb1.G0B115 as tb1_G0B115"
        strSQL += ",tb1.G0B116 as tb1_G0B116"
        strSQL += ",tb1.G0B117 as tb1_G0B117"
        strSQL += ",tb1.G0B118 as tb1_G0B118"
        strSQL += ",tb1.G0B119 as tb1_G0B119"
        strSQL += ",tb1.G0B120 as tb1_G0B120"
        strSQL += ",tb1.G0B121 as tb1_G0B121"
        strSQL += ",tb1.G0B122 as tb1_G0B122"
        strSQL += ",tb1.G0B123 as tb1_G0B123"
        strSQL += ",tb1.G0B124 as tb1_G0B124"
        strSQL += ",tb1.G0B125 as tb1_G0B125"
        strSQL += ",tb1.G0B126 as tb1_G0B126"
        strSQL += ",tb1.G0B127 as tb1_G0B127"
        strSQL += ",tb1.G0B128 as tb1_G0B128"
        strSQL += ",tb1.G0B129 as tb1_G0B129"
        strSQL += ",tb1.G0B130 as tb1_G0B130"
        strSQL += ",tb1.G0B131 as tb1_G0B131"
        strSQL += ",tb1.G0B132 as tb1_G0B132"
        strSQL += ",tb1.G0B133 as tb1_G0B133"
        strSQL += ",tb1.G0B134 as tb1_G0B134"
        strSQL += ",tb1.G0B135 as tb1_G0B135"
        strSQL += ",tb1.G0B136 as tb1_G0B136"
        strSQL += ",tb1.G0B137 as tb1_G0B137"
        strSQL += ",tb1.G0B138 as tb1_G0B138"
        strSQL += ",tb1.G0B159 as tb1_G0B159"
        strSQL += ",tb1.G0B160 as tb1_G0B160"
        strSQL += ",tb1.G0B161 as tb1_G0B161"
        strSQL += ",tb1.G0B162 as tb1_G0B162"
        strSQL += ",tb1.G0B163 as tb1_G0B163"
        strSQL += ",tb1.G0B139 as tb1_G0B139"
        strSQL += ",tb1.G0B140 as tb1_G0B140"
        strSQL += ",tb1.G0B141 as tb1_G0B141"
        strSQL += ",tb1.G0B142 as tb1_G0B142"
        strSQL += ",tb1.G0B143 as tb1_G0B143"
        ' The stored RITU01 to RITU03 values are selected, but the loop recalculates all three
        ' from their inputs and does not read them.
        strSQL += ",tb1.RITU01 as tb1_RITU01"
        strSQL += ",tb1.RITU02 as tb1_RITU02"
        strSQL += ",tb1.RITU03 as tb1_RITU03"
        strSQL += ",tb1.GYB7_1 as tb1_GYB7_1"
        strSQL += ",tb1.GYB7_2 as tb1_GYB7_2"
        strSQL += ",tb1.GYB8_1 as tb1_GYB8_1"
        strSQL += ",tb1.GYB8_2 as tb1_GYB8_2"
        strSQL += ",tb1.GYB9_1 as tb1_GYB9_1"
        ' The three text columns are read and written back unchanged, after DBNull has been turned
        ' into an empty string and single quotes have been doubled.
        strSQL += ",tb1.MSG101 as tb1_MSG101"
        strSQL += ",tb1.MSG102 as tb1_MSG102"
        strSQL += ",tb1.MSG103 as tb1_MSG103"

        ' These are the GETUB02 columns for the same key. Several of them, such as G0B220, G0B221,
        ' G0B246, G0B247, G0B305 and G0B306, feed totals that are stored in GETUB0.
        strSQL += ",tb2.G0B223 as tb2_G0B223"
        strSQL += ",tb2.G0B224 as tb2_G0B224"
        strSQL += ",tb2.G0B225 as tb2_G0B225"
        strSQL += ",tb2.G0B236 as tb2_G0B236"
        strSQL += ",tb2.G0B237 as tb2_G0B237"
        strSQL += ",tb2.G0B238 as tb2_G0B238"
        strSQL += ",tb2.G0B239 as tb2_G0B239"
        strSQL += ",tb2.G0B240 as tb2_G0B240"
        strSQL += ",tb2.G0B241 as tb2_G0B241"
        strSQL += ",tb2.G0B242 as tb2_G0B242"
        strSQL += ",tb2.G0B243 as tb2_G0B243"
        strSQL += ",tb2.G0B228 as tb2_G0B228"
        strSQL += ",tb2.G0B220 as tb2_G0B220"
        strSQL += ",tb2.G0B221 as tb2_G0B221"
        strSQL += ",tb2.G0B293 as tb2_G0B293"
        strSQL += ",tb2.G0B294 as tb2_G0B294"
        strSQL += ",tb2.G0B295 as tb2_G0B295"
        strSQL += ",tb2.G0B296 as tb2_G0B296"
        strSQL += ",tb2.G0B473 as tb2_G0B473"
        strSQL += ",tb2.G0B297 as tb2_G0B297"
        strSQL += ",tb2.G0B298 as tb2_G0B298"
        strSQL += ",tb2.G0B299 as tb2_G0B299"
        strSQL += ",tb2.G0B474 as tb2_G0B474"
        strSQL += ",tb2.G0B476 as tb2_G0B476"
        strSQL += ",tb2.G0B300 as tb2_G0B300"
        strSQL += ",tb2.G0B226 as tb2_G0B226"
        strSQL += ",tb2.G0B231 as tb2_G0B231"
        strSQL += ",tb2.G0B232 as tb2_G0B232"
        strSQL += ",tb2.G0B233 as tb2_G0B233"
        strSQL += ",tb2.G0B234 as tb2_G0B234"
        strSQL += ",tb2.G0B235 as tb2_G0B235"
        strSQL += ",tb2.G0B301 as tb2_G0B301"
        strSQL += ",tb2.G0B302 as tb2_G0B302"
        strSQL += ",tb2.G0B475 as tb2_G0B475"
        strSQL += ",tb2.G0B477 as tb2_G0B477"
        strSQL += ",tb2.G0B303 as tb2_G0B303"
        strSQL += ",tb2.G0B244 as tb2_G0B244"
        strSQL += ",tb2.G0B304 as tb2_G0B304"
        strSQL += ",tb2.G0B229 as tb2_G0B229"
        strSQL += ",tb2.G0B248 as tb2_G0B248"
        strSQL += ",tb2.G0B249 as tb2_G0B249"
        strSQL += ",tb2.G0B250 as tb2_G0B250"
        strSQL += ",tb2.G0B251 as tb2_G0B251"
        strSQL += ",tb2.G0B252 as tb2_G0B252"
        strSQL += ",tb2.G0B253 as tb2_G0B253"
        strSQL += ",tb2.G0B258 as tb2_G0B258"
        strSQL += ",tb2.G0B246 as tb2_G0B246"
        strSQL += ",tb2.G0B305 as tb2_G0B305"
        strSQL += ",tb2.G0B306 as tb2_G0B306"
        strSQL += ",tb2.G0B247 as tb2_G0B247"
        strSQL += ",tb2.G0B307 as tb2_G0B307"
        strSQL += ",tb2.G0B308 as tb2_G0B308"
        strSQL += ",tb2.G0B309 as tb2_G0B309"
        strSQL += ",tb2.G0B310 as tb2_G0B310"
        strSQL += ",tb2.G0B311 as tb2_G0B311"
        strSQL += ",tb2.G0B312 as tb2_G0B312"
        strSQL += ",tb2.G0B313 as tb2_G0B313"
        strSQL += ",tb2.G0B314 as tb2_G0B314"
        strSQL += ",tb2.G0B315 as tb2_G0B315"
        strSQL += ",tb2.G0B254 as tb2_G0B254"
        strSQL += ",tb2.G0B255 as tb2_G0B255"
        strSQL += ",tb2.G0B316 as tb2_G0B316"
        strSQL += ",tb2.G0B317 as tb2_G0B317"
        strSQL += ",tb2.G0B256 as tb2_G0B256"
        strSQL += ",tb2.G0B325 as tb2_G0B325"
        strSQL += ",tb2.G0B318 as tb2_G0B318"
        strSQL += ",tb2.G0B319 as tb2_G0B319"
        strSQL += ",tb2.G0B320 as tb2_G0B320"
        strSQL += ",tb2.G0B321 as tb2_G0B321"
        strSQL += ",tb2.G0B259 as tb2_G0B259"
        strSQL += ",tb2.G0B260 as tb2_G0B260"
        strSQL += ",tb2.G0B322 as tb2_G0B322"
        strSQL += ",tb2.G0B323 as tb2_G0B323"
        strSQL += ",tb2.G0B257 as tb2_G0B257"
        strSQL += ",tb2.G0B283 as tb2_G0B283"
        strSQL += ",tb2.G0B284 as tb2_G0B284"
        strSQL += ",tb2.G0B285 as tb2_G0B285"
        strSQL += ",tb2.G0B286 as tb2_G0B286"
        strSQL += ",tb2.G0B287 as tb2_G0B287"
        strSQL += ",tb2.G0B288 as tb2_G0B288"
        strSQL += ",tb2.G0B278 as tb2_G0B278"
        strSQL += ",tb2.G0B279 as tb2_G0B279"
        strSQL += ",tb2.G0B280 as tb2_G0B280"
        strSQL += ",tb2.G0B281 as tb2_G0B281"
        strSQL += ",tb2.G0B282 as tb2_G0B282"
        ' The join needs all four key columns to match, so a GETUB0 row without a GETUB02 partner
        ' for the same NENDO, TUKI, TCD and HCD is not returned and is left unchanged.
        strSQL += " from GETUB0 as tb1"
        strSQL += " inner join GETUB02 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TUKI =  tb2.TUKI and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The BETWEEN uses gﾈﾝｹﾞﾂ for both bounds, so only the single month equal to gﾈﾝｹﾞﾂ
        ' qualifies. The fixed lower bound on TUKI also excludes months before it, even when
        ' gﾈﾝｹﾞﾂ names one of them.
        strSQL += "  where tb1.TUKI >= '2024/01/01' and tb1.NENDO ='" & gﾈﾝﾄﾞ & "' and tb1.TUKI between '" & gﾈﾝｹﾞﾂ & "' and '" & gﾈﾝｹﾞﾂ & "'"
        ' TCD and HCD are compared as numbers here because the values are concatenated without
        ' quotes.
        strSQL += " and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' gikbn1 is written into the SQL as a literal, so only one of the two OR branches can be
        ' true for a given call. Value 0 enables the single-HCD branch, value 1 enables the
        ' master-table branch, and any other value enables neither.
        strSQL += " and ((tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " and " & gikbn1.ToString() & " = 0)"
        ' The subquery looks up the 保険者マスタ row with the same TCD and HCD as the GETUB0 row and
        ' accepts the row only when its SEL equals 1.
        strSQL += " or ((select SEL from 保険者マスタ where TCD = tb1.TCD and HCD = tb1.HCD) = 1 and " & gikbn1.ToString() & " = 1))"
        ' This range applies in both modes, so an HCD outside 1 to 299 is skipped even when it
        ' equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.
        strSQL += " and tb1.HCD between 001 and 299;"
        Try
            ' The reader returned here stays open for the whole loop, and the UPDATE statements
            ' for each row run while it is still being read.
            dr = db.ExecuteSql2(strSQL)
            With dr
                ' An empty result skips the loop, so no UPDATE is issued and the method still
                ' reaches the line that sets True.
                If .HasRows Then
                    While .Read
                        ' The locals are declared inside the loop, so each row starts with fresh
                        ' values. Only columns that take part in a calculation or are copied get a
                        ' typed local.
                        Dim tb1_NENDO As Date
                        Dim tb1_TUKI As Date
                        Dim tb1_TCD As Decimal
                        Dim tb1_HCD As Decimal
                        Dim tb1_G0B174 As Decimal
                        Dim tb2_G0B220 As Decimal
                        Dim tb1_G0B175 As Decimal
                        Dim wkG0B021 As Decimal
                        Dim tb1_G0B176 As Decimal
                        Dim tb2_G0B221 As Decimal
                        Dim tb1_G0B177 As Decimal
                        Dim wkG0B022 As Decimal
                        Dim wkG0B023 As Decimal
                        Dim tb1_G0B030 As Decimal
                        Dim tb2_G0B293 As Decimal
                        Dim tb2_G0B294 As Decimal
                        Dim tb2_G0B295 As Decimal
                        Dim tb2_G0B296 As Decimal
                        Dim tb2_G0B473 As Decimal
                        Dim wkG0B297 As Decimal
                        Dim tb2_G0B298 As Decimal
                        Dim tb1_G0B207 As Decimal
                        Dim wkG0B299 As Decimal
                        Dim tb1_G0B033 As Decimal
                        Dim tb1_G0B208 As Decimal
                        Dim tb1_G0B209 As Decimal
                        Dim tb2_G0B474 As Decimal
                        Dim tb1_GYB4_2 As Decimal
                        Dim tb2_G0B476 As Decimal
                        Dim tb1_GYB5_2 As Decimal
                        Dim tb1_GYB6_2 As Decimal
                        Dim tb1_G0B035 As Decimal
                        Dim wkG0B300 As Decimal
                        Dim tb1_G0B037 As Decimal
                        Dim tb1_G0B039 As Decimal
                        Dim wkG0B226 As Decimal
                        Dim tb1_G0B036 As Decimal
                        Dim tb1_G0B038 As Decimal
                        Dim wkG0B040 As Decimal
                        Dim tb2_G0B231 As Decimal
                        Dim tb2_G0B233 As Decimal
                        Dim wkG0B235 As Decimal
                        Dim tb2_G0B301 As Decimal
                        Dim tb2_G0B302 As Decimal
                        Dim tb2_G0B475 As Decimal
                        Dim tb2_G0B477 As Decimal
                        Dim wkG0B303 As Decimal
                        Dim tb1_G0B186 As Decimal
                        Dim tb1_G0B188 As Decimal
                        Dim wkG0B190 As Decimal
                        Dim tb1_G0B210 As Decimal
                        Dim tb1_G0B211 As Decimal
                        Dim wkG0B304 As Decimal
                        Dim tb1_G0B071 As Decimal
                        Dim tb1_G0B072 As Decimal
                        Dim tb1_G0B073 As Decimal
                        Dim wkG0B074 As Decimal
                        Dim tb1_G0B075 As Decimal
                        Dim tb2_G0B246 As Decimal
                        Dim tb1_G0B152 As Decimal
                        Dim tb1_G0B154 As Decimal
                        Dim tb1_G0B077 As Decimal
                        Dim tb1_G0B078 As Decimal
                        Dim tb1_G0B079 As Decimal
                        Dim wkG0B080 As Decimal
                        Dim tb2_G0B305 As Decimal
                        Dim tb2_G0B306 As Decimal
                        Dim wkG0B081 As Decimal
                        Dim tb1_G0B082 As Decimal
                        Dim tb2_G0B247 As Decimal
                        Dim tb1_G0B156 As Decimal
                        Dim wkG0B083 As Decimal
                        Dim tb1_G0B084 As Decimal
                        Dim wkG0B085 As Decimal
                        Dim tb2_G0B307 As Decimal
                        Dim tb2_G0B308 As Decimal
                        Dim wkG0B309 As Decimal
                        Dim tb2_G0B310 As Decimal
                        Dim tb2_G0B311 As Decimal
                        Dim wkG0B312 As Decimal
                        Dim tb2_G0B313 As Decimal
                        Dim wkG0B314 As Decimal
                        Dim tb2_G0B315 As Decimal
                        Dim tb1_G0B090 As Decimal
                        Dim tb2_G0B254 As Decimal
                        Dim tb2_G0B255 As Decimal
                        Dim wkG0B316 As Decimal
                        Dim tb2_G0B317 As Decimal
                        Dim tb1_G0B091 As Decimal
                        Dim tb1_G0B093 As Decimal
                        Dim wkG0B256 As Decimal
                        Dim tb1_G0B185 As Decimal
                        Dim tb1_G0B094 As Decimal
                        Dim tb1_G0B092 As Decimal
                        Dim wkG0B095 As Decimal
                        Dim wkG0B041 As Decimal
                        Dim wkG0B042 As Decimal
                        Dim tb2_G0B318 As Decimal
                        Dim tb2_G0B319 As Decimal
                        Dim wkG0B320 As Decimal
                        Dim wkG0B321 As Decimal
                        Dim tb2_G0B259 As Decimal
                        Dim tb2_G0B322 As Decimal
                        Dim tb1_G0B201 As Decimal
                        Dim tb1_G0B096 As Decimal
                        Dim tb1_G0B097 As Decimal
                        Dim tb1_G0B098 As Decimal
                        Dim tb1_G0B099 As Decimal
                        Dim wkG0B100 As Decimal
                        Dim tb1_G0B101 As Decimal
                        Dim tb1_G0B102 As Decimal
                        Dim tb1_G0B103 As Decimal
                        Dim tb1_G0B104 As Decimal
                        Dim tb1_G0B105 As Decimal
                        Dim wkG0B106 As Decimal
                        Dim tb1_G0B107 As Decimal
                        Dim wkG0B108 As Decimal
                        Dim wkG0B109 As Decimal
                        Dim wkG0B113 As Decimal
                        Dim tb1_G0B114 As Decimal
                        Dim tb1_G0B115 As Decimal
                        Dim tb1_G0B116 As Decimal
                        Dim tb1_G0B117 As Decimal
                        Dim tb1_G0B119 As Decimal
                        Dim tb1_G0B120 As Decimal
                        Dim tb1_G0B121 As Decimal
                        Dim tb1_G0B122 As Decimal
                        Dim tb1_G0B124 As Decimal
                        Dim tb1_G0B125 As Decimal
                        Dim tb1_G0B126 As Decimal
                        Dim tb1_G0B127 As Decimal
                        Dim tb1_G0B129 As Decimal
                        Dim tb1_G0B130 As Decimal
                        Dim tb1_G0B131 As Decimal
                        Dim tb1_G0B132 As Decimal
                        Dim tb1_G0B134 As Decimal
                        Dim tb1_G0B135 As Decimal
                        Dim tb1_G0B136 As Decimal
                        Dim tb1_G0B137 As Decimal
                        Dim tb2_G0B278 As Decimal
                        Dim tb2_G0B279 As Decimal
                        Dim tb2_G0B280 As Decimal
                        Dim tb2_G0B281 As Decimal
                        Dim tb1_G0B159 As Decimal
                        Dim tb1_G0B160 As Decimal
                        Dim tb1_G0B161 As Decimal
                        Dim tb1_G0B162 As Decimal
                        Dim tb1_G0B139 As Decimal
                        Dim tb1_G0B140 As Decimal
                        Dim tb1_G0B141 As Decimal
                        Dim tb1_G0B142 As Decimal
                        Dim tb1_MSG101 As String
                        Dim tb1_MSG102 As String
                        Dim tb1_MSG103 As String

                        ' The values from .Item are converted to Date or Decimal on assignment. A
                        ' NULL in any of these columns cannot be converted and raises an
                        ' exception, which the Catch block wraps, so every column read this way
                        ' must hold a value.
                        tb1_NENDO = .Item("tb1_NENDO")
                        tb1_TUKI = .Item("tb1_TUKI")
                        tb1_TCD = .Item("tb1_TCD")
                        tb1_HCD = .Item("tb1_HCD")
                        tb1_G0B174 = .Item("tb1_G0B174")
                        tb2_G0B220 = .Item("tb2_G0B220")
                        tb1_G0B175 = .Item("tb1_G0B175")
                        ' G0B021 is the sum of two GETUB0 columns and one GETUB02 column. For
                        ' example, 10 + 20 + 30 gives 60.
                        wkG0B021 = tb1_G0B174 + tb2_G0B220 + tb1_G0B175
                        tb1_G0B176 = .Item("tb1_G0B176")
                        tb2_G0B221 = .Item("tb2_G0B221")
                        tb1_G0B177 = .Item("tb1_G0B177")
                        wkG0B022 = tb1_G0B176 + tb2_G0B221 + tb1_G0B177
                        ' G0B023 is the sum of the two partial totals G0B021 and G0B022, so it
                        ' must be computed after both of them.
                        wkG0B023 = wkG0B021 + wkG0B022
                        tb1_G0B030 = .Item("tb1_G0B030")
                        tb2_G0B293 = .Item("tb2_G0B293")
                        tb2_G0B294 = .Item("tb2_G0B294")
                        tb2_G0B295 = .Item("tb2_G0B295")
                        tb2_G0B296 = .Item("tb2_G0B296")
                        tb2_G0B473 = .Item("tb2_G0B473")
                        ' This sum is written to GETUB02.G0B297 and is also one of the terms of
                        ' G0B299 on the next lines.
                        wkG0B297 = tb2_G0B294 + tb2_G0B295 + tb2_G0B296 + tb2_G0B473
                        tb2_G0B298 = .Item("tb2_G0B298")
                        tb1_G0B207 = .Item("tb1_G0B207")
                        ' G0B299 mixes the GETUB02 values G0B293, G0B297 and G0B298 with G0B207
                        ' from GETUB0.
                        wkG0B299 = tb2_G0B293 + wkG0B297 + tb2_G0B298 + tb1_G0B207
                        tb1_G0B033 = .Item("tb1_G0B033")
                        tb1_G0B208 = .Item("tb1_G0B208")
                        tb1_G0B209 = .Item("tb1_G0B209")
                        tb2_G0B474 = .Item("tb2_G0B474")
                        tb1_GYB4_2 = .Item("tb1_GYB4_2")
                        tb2_G0B476 = .Item("tb2_G0B476")
                        tb1_GYB5_2 = .Item("tb1_GYB5_2")
                        tb1_GYB6_2 = .Item("tb1_GYB6_2")
                        tb1_G0B035 = .Item("tb1_G0B035")
                        ' G0B300 adds eight inputs taken from both tables, including GYB4_2,
                        ' GYB5_2 and GYB6_2 from GETUB0.
                        wkG0B300 = tb1_G0B208 + tb1_G0B209 + tb2_G0B474 + tb1_GYB4_2 + tb2_G0B476 + tb1_GYB5_2 + tb1_GYB6_2 + tb1_G0B035
                        tb1_G0B037 = .Item("tb1_G0B037")
                        tb1_G0B039 = .Item("tb1_G0B039")
                        ' G0B226 is the large combined total built from G0B023, G0B299 and G0B300
                        ' plus four single columns. It is stored in GETUB02 and it is also the
                        ' base of G0B040, which is stored in GETUB0.
                        wkG0B226 = wkG0B023 + tb1_G0B030 + wkG0B299 + tb1_G0B033 + wkG0B300 + tb1_G0B037 + tb1_G0B039
                        tb1_G0B036 = .Item("tb1_G0B036")
                        tb1_G0B038 = .Item("tb1_G0B038")
                        ' For example, with G0B226 = 1000, G0B036 = 50 and G0B038 = 25, G0B040
                        ' becomes 1075.
                        wkG0B040 = wkG0B226 + tb1_G0B036 + tb1_G0B038
                        tb2_G0B231 = .Item("tb2_G0B231")
                        tb2_G0B233 = .Item("tb2_G0B233")
                        ' G0B235 and G0B303 are stored separately, and their sum is stored as
                        ' G0B244 in the GETUB02 update.
                        wkG0B235 = tb2_G0B231 + tb2_G0B233
                        tb2_G0B301 = .Item("tb2_G0B301")
                        tb2_G0B302 = .Item("tb2_G0B302")
                        tb2_G0B475 = .Item("tb2_G0B475")
                        tb2_G0B477 = .Item("tb2_G0B477")
                        wkG0B303 = tb2_G0B301 + tb2_G0B302 + tb2_G0B475 + tb2_G0B477
                        tb1_G0B186 = .Item("tb1_G0B186")
                        tb1_G0B188 = .Item("tb1_G0B188")
                        ' G0B190 is the sum of the two values that are also copied unchanged into
                        ' G0B187 and G0B189.
                        wkG0B190 = tb1_G0B186 + tb1_G0B188
                        tb1_G0B210 = .Item("tb1_G0B210")
                        tb1_G0B211 = .Item("tb1_G0B211")
                        ' G0B304 is added to G0B190 to form GETUB02.G0B229.
                        wkG0B304 = tb1_G0B210 + tb1_G0B211
                        tb1_G0B071 = .Item("tb1_G0B071")
                        tb1_G0B072 = .Item("tb1_G0B072")
                        tb1_G0B073 = .Item("tb1_G0B073")
                        ' G0B074 is the first step of the second group of totals. It feeds G0B080,
                        ' which feeds G0B085, G0B256 and G0B095 in turn.
                        wkG0B074 = tb1_G0B072 + tb1_G0B073
                        tb1_G0B075 = .Item("tb1_G0B075")
                        tb2_G0B246 = .Item("tb2_G0B246")
                        tb1_G0B152 = .Item("tb1_G0B152")
                        tb1_G0B154 = .Item("tb1_G0B154")
                        tb1_G0B077 = .Item("tb1_G0B077")
                        tb1_G0B078 = .Item("tb1_G0B078")
                        tb1_G0B079 = .Item("tb1_G0B079")
                        ' G0B080 adds G0B074, five GETUB0 columns and G0B246 from GETUB02.
                        wkG0B080 = wkG0B074 + tb1_G0B075 + tb2_G0B246 + tb1_G0B152 + tb1_G0B154 + tb1_G0B077 + tb1_G0B078 + tb1_G0B079
                        tb2_G0B305 = .Item("tb2_G0B305")
                        tb2_G0B306 = .Item("tb2_G0B306")
                        ' G0B081 is the sum of two GETUB02 columns, but it is written to GETUB0.
                        wkG0B081 = tb2_G0B305 + tb2_G0B306
                        tb1_G0B082 = .Item("tb1_G0B082")
                        tb2_G0B247 = .Item("tb2_G0B247")
                        tb1_G0B156 = .Item("tb1_G0B156")
                        ' G0B083 builds on G0B081 and adds G0B082, G0B247 from GETUB02 and G0B156.
                        wkG0B083 = wkG0B081 + tb1_G0B082 + tb2_G0B247 + tb1_G0B156
                        tb1_G0B084 = .Item("tb1_G0B084")
                        ' G0B085 is the sum of G0B080, G0B083 and G0B084, so it depends on every
                        ' step from G0B074 onward.
                        wkG0B085 = wkG0B080 + wkG0B083 + tb1_G0B084
                        tb2_G0B307 = .Item("tb2_G0B307")
                        tb2_G0B308 = .Item("tb2_G0B308")
                        ' G0B309 and G0B312 are each the sum of two GETUB02 columns, and G0B314
                        ' combines them with G0B313. All three are written back to GETUB02.
                        wkG0B309 = tb2_G0B307 + tb2_G0B308
                        tb2_G0B310 = .Item("tb2_G0B310")
                        tb2_G0B311 = .Item("tb2_G0B311")
                        wkG0B312 = tb2_G0B310 + tb2_G0B311
                        tb2_G0B313 = .Item("tb2_G0B313")
                        wkG0B314 = wkG0B309 + wkG0B312 + tb2_G0B313
                        tb2_G0B315 = .Item("tb2_G0B315")
                        tb1_G0B090 = .Item("tb1_G0B090")
                        tb2_G0B254 = .Item("tb2_G0B254")
                        tb2_G0B255 = .Item("tb2_G0B255")
                        ' G0B316 adds G0B090 from GETUB0 to two GETUB02 columns.
                        wkG0B316 = tb1_G0B090 + tb2_G0B254 + tb2_G0B255
                        tb2_G0B317 = .Item("tb2_G0B317")
                        tb1_G0B091 = .Item("tb1_G0B091")
                        tb1_G0B093 = .Item("tb1_G0B093")
                        ' G0B256 gathers G0B071, G0B085, G0B314, G0B315, G0B316, G0B317, G0B091
                        ' and G0B093 into one total, which is stored in GETUB02.
                        wkG0B256 = tb1_G0B071 + wkG0B085 + wkG0B314 + tb2_G0B315 + wkG0B316 + tb2_G0B317 + tb1_G0B091 + tb1_G0B093
                        tb1_G0B185 = .Item("tb1_G0B185")
                        tb1_G0B094 = .Item("tb1_G0B094")
                        tb1_G0B092 = .Item("tb1_G0B092")
                        ' G0B095 extends G0B256 with three more GETUB0 columns and is the amount
                        ' subtracted in the next step.
                        wkG0B095 = wkG0B256 + tb1_G0B185 + tb1_G0B094 + tb1_G0B092
                        ' G0B041 is the first total minus the second. For example, with G0B040 =
                        ' 1075 and G0B095 = 1200, G0B041 is -125, and that negative value matters
                        ' for the G0B043 rule below.
                        wkG0B041 = wkG0B040 - wkG0B095
                        ' G0B042 adds this month's G0B044 to the G0B042 already stored in GETUB0
                        ' for the same NENDO, TCD and HCD in the month one before TUKI. For
                        ' example, a TUKI in month 06 reads the month 05 row, so earlier months
                        ' must be recalculated before later ones for the chain to hold.
                        wkG0B042 = CDec(.Item("tb1_G0B044")) + Refer2("GETUB0", "G0B042", "NENDO = '" & tb1_NENDO & "' And TUKI = '" & DateAdd("m", -1, .Item("tb1_TUKI")) & "' And TCD = " & tb1_TCD & " And HCD = " & tb1_HCD, "")
                        tb2_G0B318 = .Item("tb2_G0B318")
                        tb2_G0B319 = .Item("tb2_G0B319")
                        ' G0B321 takes the same value as G0B320. Both are written to GETUB02, and
                        ' G0B321 is also the base of G0B260.
                        wkG0B320 = tb2_G0B318 + tb2_G0B319
                        wkG0B321 = wkG0B320
                        tb2_G0B259 = .Item("tb2_G0B259")
                        tb2_G0B322 = .Item("tb2_G0B322")
                        tb1_G0B201 = .Item("tb1_G0B201")
                        tb1_G0B096 = .Item("tb1_G0B096")
                        tb1_G0B097 = .Item("tb1_G0B097")
                        tb1_G0B098 = .Item("tb1_G0B098")
                        tb1_G0B099 = .Item("tb1_G0B099")
                        ' G0B100 is G0B096 minus G0B097 minus G0B099. For example, 500 - 200 - 50
                        ' gives 250. G0B098 is not part of it and only goes into G0B110.
                        wkG0B100 = tb1_G0B096 - tb1_G0B097 - tb1_G0B099
                        tb1_G0B101 = .Item("tb1_G0B101")
                        tb1_G0B102 = .Item("tb1_G0B102")
                        tb1_G0B103 = .Item("tb1_G0B103")
                        tb1_G0B104 = .Item("tb1_G0B104")
                        tb1_G0B105 = .Item("tb1_G0B105")
                        ' G0B106 follows the same pattern one group later: G0B102 minus G0B103
                        ' minus G0B105.
                        wkG0B106 = tb1_G0B102 - tb1_G0B103 - tb1_G0B105
                        tb1_G0B107 = .Item("tb1_G0B107")
                        ' G0B108, G0B109 and G0B113 add the matching columns of the two groups,
                        ' and they are also the inputs of RITU03.
                        wkG0B108 = tb1_G0B096 + tb1_G0B102
                        wkG0B109 = tb1_G0B097 + tb1_G0B103
                        wkG0B113 = tb1_G0B101 + tb1_G0B107
                        tb1_G0B114 = .Item("tb1_G0B114")
                        tb1_G0B115 = .Item("tb1_G0B115")
                        tb1_G0B116 = .Item("tb1_G0B116")
                        tb1_G0B117 = .Item("tb1_G0B117")
                        tb1_G0B119 = .Item("tb1_G0B119")
                        tb1_G0B120 = .Item("tb1_G0B120")
                        tb1_G0B121 = .Item("tb1_G0B121")
                        tb1_G0B122 = .Item("tb1_G0B122")
                        tb1_G0B124 = .Item("tb1_G0B124")
                        tb1_G0B125 = .Item("tb1_G0B125")
                        tb1_G0B126 = .Item("tb1_G0B126")
                        tb1_G0B127 = .Item("tb1_G0B127")
                        tb1_G0B129 = .Item("tb1_G0B129")
                        tb1_G0B130 = .Item("tb1_G0B130")
                        tb1_G0B131 = .Item("tb1_G0B131")
                        tb1_G0B132 = .Item("tb1_G0B132")
                        tb1_G0B134 = .Item("tb1_G0B134")
                        tb1_G0B135 = .Item("tb1_G0B135")
                        tb1_G0B136 = .Item("tb1_G0B136")
                        tb1_G0B137 = .Item("tb1_G0B137")
                        tb2_G0B278 = .Item("tb2_G0B278")
                        tb2_G0B279 = .Item("tb2_G0B279")
                        tb2_G0B280 = .Item("tb2_G0B280")
                        tb2_G0B281 = .Item("tb2_G0B281")
                        tb1_G0B159 = .Item("tb1_G0B159")
                        tb1_G0B160 = .Item("tb1_G0B160")
                        tb1_G0B161 = .Item("tb1_G0B161")
                        tb1_G0B162 = .Item("tb1_G0B162")
                        tb1_G0B139 = .Item("tb1_G0B139")
                        tb1_G0B140 = .Item("tb1_G0B140")
                        tb1_G0B141 = .Item("tb1_G0B141")
                        tb1_G0B142 = .Item("tb1_G0B142")

                        ' Unlike the numeric columns, these text columns accept NULL: DBNull
                        ' becomes an empty string, so the UPDATE writes '' in place of NULL.
                        tb1_MSG101 = If(Convert.IsDBNull(.Item("tb1_MSG101")) = True, "", .Item("tb1_MSG101"))
                        tb1_MSG102 = If(Convert.IsDBNull(.Item("tb1_MSG102")) = True, "", .Item("tb1_MSG102"))
                        tb1_MSG103 = If(Convert.IsDBNull(.Item("tb1_MSG103")) = True, "", .Item("tb1_MSG103"))

                        ' The GETUB0 UPDATE sets some columns to zero, writes the derived totals
                        ' and RITU ratios, and rewrites the three text columns. It affects only
                        ' the row whose PKSEQ came from this reader row.
                        strSQL = "UPDATE GETUB0 SET "
                        ' The literal 0 appended with & becomes the text "0" in the SQL. None of
                        ' the columns set to zero here are used as inputs above, so the totals
                        ' computed for this row are not affected by them.
                        strSQL += " G0B170 =  " & 0
                        strSQL += ",G0B171 =  " & 0
                        strSQL += ",G0B001 =  " & 0
                        strSQL += ",G0B172 =  " & 0
                        strSQL += ",G0B173 =  " & 0
                        strSQL += ",G0B002 =  " & 0
                        strSQL += ",G0B003 =  " & 0
                        strSQL += ",G0B004 =  " & 0
                        strSQL += ",G0B005 =  " & 0
                        strSQL += ",G0B006 =  " & 0
                        strSQL += ",G0B007 =  " & 0
                        strSQL += ",G0B008 =  " & 0
                        strSQL += ",G0B009 =  " & 0
                        strSQL += ",G0B010 =  " & 0
                        strSQL += ",G0B011 =  " & 0
                        strSQL += ",G0B012 =  " & 0
                        strSQL += ",G0B013 =  " & 0
                        strSQL += ",G0B014 =  " & 0
                        strSQL += ",G0B147 =  " & 0
                        strSQL += ",GYB3_1 =  " & 0
                        strSQL += ",GYB4_1 =  " & 0
                        strSQL += ",GYB5_1 =  " & 0
                        strSQL += ",GYB6_1 =  " & 0
                        strSQL += ",G0B015 =  " & 0
                        strSQL += ",G0B016 =  " & 0
                        strSQL += ",G0B017 =  " & 0
                        strSQL += ",G0B018 =  " & 0
                        strSQL += ",G0B019 =  " & 0
                        strSQL += ",G0B020 =  " & 0
                        strSQL += ",G0B024 =  " & 0
                        strSQL += ",G0B025 =  " & 0
                        strSQL += ",G0B205 =  " & 0
                        strSQL += ",G0B026 =  " & 0
                        strSQL += ",G0B027 =  " & 0
                        strSQL += ",G0B028 =  " & 0
                        strSQL += ",G0B029 =  " & 0
                        strSQL += ",G0B031 =  " & 0
                        strSQL += ",G0B032 =  " & 0
                        strSQL += ",G0B206 =  " & 0
                        strSQL += ",G0B212 =  " & 0
                        strSQL += ",G0B213 =  " & 0
                        strSQL += ",G0B215 =  " & 0
                        strSQL += ",G0B216 =  " & 0
                        strSQL += ",GYB3_2 =  " & 0
                        strSQL += ",G0B191 =  " & 0
                        strSQL += ",G0B192 =  " & 0
                        strSQL += ",G0B193 =  " & 0
                        strSQL += ",G0B194 =  " & 0
                        strSQL += ",G0B195 =  " & 0
                        strSQL += ",G0B196 =  " & 0
                        strSQL += ",G0B197 =  " & 0
                        strSQL += ",G0B214 =  " & 0
                        ' The Decimal results are appended with & and become part of the SQL text.
                        ' A change to how a total is calculated therefore only needs the matching
                        ' wk variable to change.
                        strSQL += ",G0B021 =  " & wkG0B021
                        strSQL += ",G0B022 =  " & wkG0B022
                        strSQL += ",G0B023 =  " & wkG0B023
                        strSQL += ",G0B040 =  " & wkG0B040
                        ' G0B187 and G0B189 receive copies of G0B186 and G0B188 from the same row,
                        ' not a recalculated value.
                        strSQL += ",G0B187 =  " & tb1_G0B186
                        strSQL += ",G0B189 =  " & tb1_G0B188
                        strSQL += ",G0B190 =  " & wkG0B190
                        ' This second block sets another range of GETUB0 columns to zero. The
                        ' inputs G0B071 to G0B095 that were read above are left out of it.
                        strSQL += ",G0B034 =  " & 0
                        strSQL += ",G0B148 =  " & 0
                        strSQL += ",G0B198 =  " & 0
                        strSQL += ",G0B045 =  " & 0
                        strSQL += ",G0B046 =  " & 0
                        strSQL += ",G0B047 =  " & 0
                        strSQL += ",G0B048 =  " & 0
                        strSQL += ",G0B049 =  " & 0
                        strSQL += ",G0B151 =  " & 0
                        strSQL += ",G0B153 =  " & 0
                        strSQL += ",G0B051 =  " & 0
                        strSQL += ",G0B052 =  " & 0
                        strSQL += ",G0B053 =  " & 0
                        strSQL += ",G0B054 =  " & 0
                        strSQL += ",G0B055 =  " & 0
                        strSQL += ",G0B056 =  " & 0
                        strSQL += ",G0B155 =  " & 0
                        strSQL += ",G0B057 =  " & 0
                        strSQL += ",G0B058 =  " & 0
                        strSQL += ",G0B059 =  " & 0
                        strSQL += ",G0B060 =  " & 0
                        strSQL += ",G0B157 =  " & 0
                        strSQL += ",G0B061 =  " & 0
                        strSQL += ",G0B062 =  " & 0
                        strSQL += ",G0B178 =  " & 0
                        strSQL += ",G0B063 =  " & 0
                        strSQL += ",G0B064 =  " & 0
                        strSQL += ",G0B065 =  " & 0
                        strSQL += ",G0B184 =  " & 0
                        strSQL += ",G0B066 =  " & 0
                        strSQL += ",G0B067 =  " & 0
                        strSQL += ",G0B068 =  " & 0
                        strSQL += ",G0B069 =  " & 0
                        strSQL += ",G0B070 =  " & 0
                        strSQL += ",G0B086 =  " & 0
                        strSQL += ",G0B158 =  " & 0
                        strSQL += ",G0B087 =  " & 0
                        strSQL += ",G0B088 =  " & 0
                        strSQL += ",G0B179 =  " & 0
                        strSQL += ",G0B089 =  " & 0
                        strSQL += ",G0B217 =  " & 0
                        strSQL += ",G0B218 =  " & 0
                        strSQL += ",G0B219 =  " & 0
                        strSQL += ",G0B200 =  " & 0
                        ' G0B081 is written to GETUB0 even though both of its terms come from
                        ' GETUB02.
                        strSQL += ",G0B074 =  " & wkG0B074
                        strSQL += ",G0B080 =  " & wkG0B080
                        strSQL += ",G0B081 =  " & wkG0B081
                        strSQL += ",G0B083 =  " & wkG0B083
                        strSQL += ",G0B085 =  " & wkG0B085
                        strSQL += ",G0B095 =  " & wkG0B095
                        strSQL += ",G0B041 =  " & wkG0B041
                        ' The stored G0B042 becomes the running value that the following month's
                        ' call reads back through Refer2.
                        strSQL += ",G0B042 =  " & wkG0B042

                        ' G0B043 is G0B041 + G0B042, except when NENDO and TUKI have different
                        ' four-digit years and TUKI's month is 05. In that case a negative G0B041
                        ' gives 0, dropping G0B042 as well. For example, with G0B041 = -125 and
                        ' G0B042 = 300, the result is 0 in that case and 175 otherwise. The And
                        ' operator evaluates both comparisons.
                        strSQL += ",G0B043 =  " & If(tb1_NENDO.ToString("yyyyMMdd").ToString.Substring(0, 4) <> tb1_TUKI.ToString("yyyyMMdd").ToString.Substring(0, 4) And tb1_TUKI.ToString("yyyyMMdd").ToString.Substring(4, 2) = "05", If(wkG0B041 < 0, 0, wkG0B041 + wkG0B042), wkG0B041 + wkG0B042)


                        ' This group of columns is also set to zero before the second-group
                        ' results are written.
                        strSQL += ",G0B144 =  " & 0
                        strSQL += ",G0B145 =  " & 0
                        strSQL += ",G0B146 =  " & 0
                        strSQL += ",G0B180 =  " & 0
                        strSQL += ",G0B181 =  " & 0
                        strSQL += ",G0B182 =  " & 0
                        strSQL += ",G0B199 =  " & 0
                        strSQL += ",G0B202 =  " & 0

                        ' G0B100, G0B106, G0B108, G0B109 and G0B113 come from the wk variables,
                        ' while G0B110 to G0B112 are added directly inside the statement.
                        strSQL += ",G0B100 =  " & wkG0B100
                        strSQL += ",G0B106 =  " & wkG0B106
                        strSQL += ",G0B108 =  " & wkG0B108
                        strSQL += ",G0B109 =  " & wkG0B109
                        ' G0B110 and G0B111 add the matching columns of the two groups, and G0B112
                        ' adds the two differences. For example, a G0B100 of 250 and a G0B106 of
                        ' 40 give a G0B112 of 290.
                        strSQL += ",G0B110 =  " & tb1_G0B098 + tb1_G0B104
                        strSQL += ",G0B111 =  " & tb1_G0B099 + tb1_G0B105
                        strSQL += ",G0B112 =  " & wkG0B100 + wkG0B106
                        strSQL += ",G0B113 =  " & wkG0B113
                        ' The expression is evaluated left to right, so only the second column is
                        ' subtracted. For example, 100 - 30 + 5 + 2 gives 77. G0B123, G0B128,
                        ' G0B133, G0B138, G0B163 and G0B143 follow the same pattern with their own
                        ' four columns.
                        strSQL += ",G0B118 =  " & tb1_G0B114 - tb1_G0B115 + tb1_G0B116 + tb1_G0B117
                        strSQL += ",G0B123 =  " & tb1_G0B119 - tb1_G0B120 + tb1_G0B121 + tb1_G0B122
                        strSQL += ",G0B128 =  " & tb1_G0B124 - tb1_G0B125 + tb1_G0B126 + tb1_G0B127
                        strSQL += ",G0B133 =  " & tb1_G0B129 - tb1_G0B130 + tb1_G0B131 + tb1_G0B132
                        strSQL += ",G0B138 =  " & tb1_G0B134 - tb1_G0B135 + tb1_G0B136 + tb1_G0B137
                        strSQL += ",G0B163 =  " & tb1_G0B159 - tb1_G0B160 + tb1_G0B161 + tb1_G0B162
                        strSQL += ",G0B143 =  " & tb1_G0B139 - tb1_G0B140 + tb1_G0B141 + tb1_G0B142
                        ' RITU01 is G0B097 as a percentage of (G0B096 - G0B101). A zero divisor
                        ' gives 0 and the division is not evaluated. For example, 400 / (1000 -
                        ' 200) * 100 gives 50. If cm.Round of the ratio, with arguments 2 and 0,
                        ' is above 999.99, the value is replaced by 999.99; 20 / 1 * 100 = 2000 is
                        ' such a case. The result then passes through cm.Round with the same
                        ' arguments.
                        strSQL += ",RITU01 =  " & cm.Round(If((tb1_G0B096 - tb1_G0B101) = 0, 0, If(cm.Round((tb1_G0B097 / (tb1_G0B096 - tb1_G0B101)) * 100, 2, 0) > 999.99, 999.99, (tb1_G0B097 / (tb1_G0B096 - tb1_G0B101)) * 100)), 2, 0)
                        ' RITU02 applies the same guard and cap to the second group: G0B103
                        ' divided by (G0B102 - G0B107).
                        strSQL += ",RITU02 =  " & cm.Round(If((tb1_G0B102 - tb1_G0B107) = 0, 0, If(cm.Round((tb1_G0B103 / (tb1_G0B102 - tb1_G0B107)) * 100, 2, 0) > 999.99, 999.99, (tb1_G0B103 / (tb1_G0B102 - tb1_G0B107)) * 100)), 2, 0)
                        ' RITU03 applies the same guard and cap to the combined figures G0B109,
                        ' G0B108 and G0B113 that were derived above.
                        strSQL += ",RITU03 =  " & cm.Round(If((wkG0B108 - wkG0B113) = 0, 0, If(cm.Round((wkG0B109 / (wkG0B108 - wkG0B113)) * 100, 2, 0) > 999.99, 999.99, (wkG0B109 / (wkG0B108 - wkG0B113)) * 100)), 2, 0)

                        ' Single quotes in the text are doubled so that the value stays inside its
                        ' SQL string literal. For example, the text O'Neil is written as
                        ' 'O''Neil'.
                        strSQL += ",MSG101 =  '" & Replace(tb1_MSG101, "'", "''") & "'"
                        strSQL += ",MSG102 =  '" & Replace(tb1_MSG102, "'", "''") & "'"
                        strSQL += ",MSG103 =  '" & Replace(tb1_MSG103, "'", "''") & "'"

                        ' Updating by the primary key taken from the joined row makes the
                        ' statement change exactly the GETUB0 row that produced these values.
                        strSQL += " where PKSEQ = " & .Item("tb1_PKSEQ") & ";"

                        'テーブル更新
                        db.ExecuteSql(strSQL)

                        ' The GETUB02 UPDATE runs after the GETUB0 UPDATE for the same row pair.
                        ' It sets its own range of columns to zero and stores the totals that were
                        ' computed from both tables.
                        strSQL = "UPDATE GETUB02 SET "
                        strSQL += " G0B223 =  " & 0
                        strSQL += ",G0B224 =  " & 0
                        strSQL += ",G0B225 =  " & 0
                        strSQL += ",G0B236 =  " & 0
                        strSQL += ",G0B237 =  " & 0
                        strSQL += ",G0B238 =  " & 0
                        strSQL += ",G0B239 =  " & 0
                        strSQL += ",G0B240 =  " & 0
                        strSQL += ",G0B241 =  " & 0
                        strSQL += ",G0B242 =  " & 0
                        strSQL += ",G0B243 =  " & 0
                        strSQL += ",G0B228 =  " & 0
                        ' G0B297, G0B299, G0B300 and G0B226 are written to GETUB02, even though
                        ' G0B300 and G0B226 draw mostly on GETUB0 columns.
                        strSQL += ",G0B297 =  " & wkG0B297
                        strSQL += ",G0B299 =  " & wkG0B299
                        strSQL += ",G0B300 =  " & wkG0B300
                        strSQL += ",G0B226 =  " & wkG0B226
                        ' G0B232 and G0B234 are copies of G0B231 and G0B233, and G0B235 is their
                        ' sum.
                        strSQL += ",G0B232 =  " & tb2_G0B231
                        strSQL += ",G0B234 =  " & tb2_G0B233
                        strSQL += ",G0B235 =  " & wkG0B235
                        strSQL += ",G0B303 =  " & wkG0B303
                        ' G0B244 is the sum of the two totals written just before it. For example,
                        ' a G0B235 of 30 and a G0B303 of 70 give 100.
                        strSQL += ",G0B244 =  " & wkG0B235 + wkG0B303
                        strSQL += ",G0B304 =  " & wkG0B304
                        ' G0B229 adds G0B190, which is stored in GETUB0, to G0B304, so the same
                        ' row pair has to supply both.
                        strSQL += ",G0B229 =  " & wkG0B190 + wkG0B304
                        strSQL += ",G0B248 =  " & 0
                        strSQL += ",G0B249 =  " & 0
                        strSQL += ",G0B250 =  " & 0
                        strSQL += ",G0B251 =  " & 0
                        strSQL += ",G0B252 =  " & 0
                        strSQL += ",G0B253 =  " & 0
                        strSQL += ",G0B258 =  " & 0
                        ' These totals mirror the chain of intermediate results that led to G0B256
                        ' in the loop.
                        strSQL += ",G0B309 =  " & wkG0B309
                        strSQL += ",G0B312 =  " & wkG0B312
                        strSQL += ",G0B314 =  " & wkG0B314
                        strSQL += ",G0B316 =  " & wkG0B316
                        strSQL += ",G0B256 =  " & wkG0B256
                        strSQL += ",G0B320 =  " & wkG0B320
                        strSQL += ",G0B321 =  " & wkG0B321
                        ' G0B260 adds G0B259 to G0B321, which equals G0B320.
                        strSQL += ",G0B260 =  " & wkG0B321 + tb2_G0B259
                        strSQL += ",G0B323 =  " & tb2_G0B322
                        ' G0B323 copies G0B322, and G0B257 adds G0B201 from GETUB0 to it.
                        strSQL += ",G0B257 =  " & tb2_G0B322 + tb1_G0B201
                        strSQL += ",G0B283 =  " & 0
                        strSQL += ",G0B284 =  " & 0
                        strSQL += ",G0B285 =  " & 0
                        strSQL += ",G0B286 =  " & 0
                        strSQL += ",G0B287 =  " & 0
                        strSQL += ",G0B288 =  " & 0
                        ' G0B282 uses the same left-to-right pattern as the GETUB0 columns above,
                        ' so only G0B279 is subtracted.
                        strSQL += ",G0B282 =  " & tb2_G0B278 - tb2_G0B279 + tb2_G0B280 + tb2_G0B281

                        ' The GETUB02 row is selected by its own PKSEQ from the join, so exactly
                        ' the partner of the GETUB0 row updated above is changed.
                        strSQL += " where PKSEQ = " & .Item("tb2_PKSEQ") & ";"

                        'テーブル更新
                        db.ExecuteSql(strSQL)
                    End While
                End If

            End With
            ' This line is reached only after every row has had both UPDATE statements executed
            ' without an exception.
            GB0更101 = True

        Catch ex As Exception
            ' The method name is put in front of the message and the original exception is kept as
            ' the inner exception. UPDATE statements that already ran for earlier rows are not
            ' undone by anything in this method.
            err = "GB0更101 " + ex.Message
            Throw New Exception(err, ex)
        Finally
            ' The reader is disposed whether the loop finished or an exception was thrown. The
            ' check covers the case where db.ExecuteSql2 failed before it returned a reader.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

    End Function

End Class
