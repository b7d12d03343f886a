' Recalculates derived balance and total columns for one month across five tables that share the
' key TCD, HCD and TUKI. A single SELECT joins GETUC0 with GETUC02 to GETUC05 and filters on the
' month, prefecture and insurer values held in gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and on
' gikbn1. Each joined row is copied into local Decimal values before anything is written. Those
' values feed five UPDATE statements, one per table, each aimed at that table's PKSEQ and passed
' to db.ExecuteSql in the order GETUC0, GETUC02, GETUC03, GETUC04, GETUC05. The three g values are
' not parameters and go straight into the query text, so they must hold the intended month and
' keys before the call.
Imports ZALVANEX.Server

Partial Public Class ClsKousing

#Region "G1C01 G3C03 G5C05 行更41"
    ''' <summary>
    ''' Recalculates derived balances and totals for the month in gﾈﾝｹﾞﾂ and the prefecture in
    ''' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. With gikbn1 = 0 only insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is processed. With gikbn1 = 1
    ''' every insurer whose 保険者マスタ row has SEL = 1 is processed. Any other value matches no row,
    ''' updates nothing and still returns True. The function either returns True or throws; it never
    ''' returns False.
    ''' </summary>
    Public Function GC0更41(ByVal gikbn1 As Integer) As Boolean

        ' Declared outside the Try and set to Nothing so that the Finally block can tell whether
        ' ExecuteSql2 ever returned a reader. If building or running the query throws first, there
        ' is nothing to dispose, and the Nothing check skips the Dispose call.
        Dim dataReader As Odbc.OdbcDataReader = Nothing
        ' In Visual Basic, assigning to the function name sets the return value without leaving
        ' the function. This starting value is overwritten by True at the end of the Try, and
        ' every failure path throws instead of returning.
        GC0更41 = False

        ' The SELECT is built by concatenation. Every column gets an alias prefixed with its table
        ' (tb1_ to tb5_), because the five tables share names such as PKSEQ, TCD and HCD, and the
        ' loop looks values up by these aliases. Renaming an alias here means changing the
        ' matching dataReader("...") lookup below; otherwise that lookup fails at run time on the
        ' first row.
        Dim strsql As String
        strsql = "select "
        ' One PKSEQ is fetched from each joined table. Each of the five UPDATE statements in the
        ' loop is filtered by one of these values, so every write goes to the exact row that
        ' supplied the values.
        strsql = strsql & " tb1.PKSEQ as tb1_PKSEQ"
        strsql = strsql & ",tb2.PKSEQ as tb2_PKSEQ"
        strsql = strsql & ",tb3.PKSEQ as tb3_PKSEQ"
        strsql = strsql & ",tb4.PKSEQ as tb4_PKSEQ"
        strsql = strsql & ",tb5.PKSEQ as tb5_PKSEQ"

        strsql = strsql & ",tb1.NENDO as tb1_NENDO"
        strsql = strsql & ",tb1.TUKI as tb1_TUKI"
        strsql = strsql & ",tb1.TCD as tb1_TCD"
        strsql = strsql & ",tb1.HCD as tb1_HCD"
        strsql = strsql & ",tb1.DIV as tb1_DIV"
        strsql = strsql & ",tb1.CHKKEY as tb1_CHKKEY"

        ' The tb1 list holds both the inputs read in the loop and the columns the loop later
        ' overwrites, such as G0C093, G0C004 and G0C025 to G0C030. New values for the overwritten
        ' columns come only from the UPDATE text, never from what is selected here.
        strsql = strsql & ",tb1.G0C093 as tb1_G0C093"
        strsql = strsql & ",tb1.G0C001 as tb1_G0C001"
        strsql = strsql & ",tb1.G0C002 as tb1_G0C002"
        strsql = strsql & ",tb1.G0C003 as tb1_G0C003"
        strsql = strsql & ",tb1.G0C004 as tb1_G0C004"

        strsql = strsql & ",tb1.G0C140 as tb1_G0C140"
        strsql = strsql & ",tb1.G0C005 as tb1_G0C005"
        strsql = strsql & ",tb1.G0C006 as tb1_G0C006"
        strsql = strsql & ",tb1.G0C181 as tb1_G0C181"
        strsql = strsql & ",tb1.G0C182 as tb1_G0C182"
        strsql = strsql & ",tb1.G0C183 as tb1_G0C183"
        strsql = strsql & ",tb1.G0C184 as tb1_G0C184"
        strsql = strsql & ",tb1.G0C185 as tb1_G0C185"
        strsql = strsql & ",tb1.G0C186 as tb1_G0C186"

        strsql = strsql & ",tb1.G0C094 as tb1_G0C094"
        strsql = strsql & ",tb1.G0C095 as tb1_G0C095"
        strsql = strsql & ",tb1.G0C096 as tb1_G0C096"
        strsql = strsql & ",tb1.G0C097 as tb1_G0C097"
        strsql = strsql & ",tb1.G0C098 as tb1_G0C098"

        strsql = strsql & ",tb1.G0C007 as tb1_G0C007"
        strsql = strsql & ",tb1.G0C008 as tb1_G0C008"
        strsql = strsql & ",tb1.G0C009 as tb1_G0C009"
        strsql = strsql & ",tb1.G0C010 as tb1_G0C010"
        strsql = strsql & ",tb1.G0C141 as tb1_G0C141"

        strsql = strsql & ",tb1.G0C011 as tb1_G0C011"
        strsql = strsql & ",tb1.G0C012 as tb1_G0C012"

        strsql = strsql & ",tb1.G0C013 as tb1_G0C013"
        strsql = strsql & ",tb1.G0C014 as tb1_G0C014"
        strsql = strsql & ",tb1.G0C015 as tb1_G0C015"
        strsql = strsql & ",tb1.G0C016 as tb1_G0C016"
        strsql = strsql & ",tb1.G0C017 as tb1_G0C017"

        strsql = strsql & ",tb1.G0C018 as tb1_G0C018"

        strsql = strsql & ",tb1.G0C019 as tb1_G0C019"
        strsql = strsql & ",tb1.G0C020 as tb1_G0C020"
        strsql = strsql & ",tb1.G0C021 as tb1_G0C021"
        strsql = strsql & ",tb1.G0C022 as tb1_G0C022"

        strsql = strsql & ",tb1.G0C142 as tb1_G0C142"

        strsql = strsql & ",tb1.G0C023 as tb1_G0C023"
        strsql = strsql & ",tb1.G0C024 as tb1_G0C024"

        strsql = strsql & ",tb1.G0C144 as tb1_G0C144"

        strsql = strsql & ",tb1.G0C145 as tb1_G0C145"
        strsql = strsql & ",tb1.G0C146 as tb1_G0C146"
        strsql = strsql & ",tb1.G0C147 as tb1_G0C147"
        strsql = strsql & ",tb1.G0C148 as tb1_G0C148"
        strsql = strsql & ",tb1.G0C149 as tb1_G0C149"
        strsql = strsql & ",tb1.G0C150 as tb1_G0C150"

        strsql = strsql & ",tb1.G0C099 as tb1_G0C099"
        strsql = strsql & ",tb1.G0C100 as tb1_G0C100"
        strsql = strsql & ",tb1.G0C101 as tb1_G0C101"
        strsql = strsql & ",tb1.G0C102 as tb1_G0C102"
        strsql = strsql & ",tb1.G0C103 as tb1_G0C103"
        strsql = strsql & ",tb1.G0C104 as tb1_G0C104"

        strsql = strsql & ",tb1.G0C025 as tb1_G0C025"
        strsql = strsql & ",tb1.G0C026 as tb1_G0C026"
        strsql = strsql & ",tb1.G0C027 as tb1_G0C027"
        strsql = strsql & ",tb1.G0C028 as tb1_G0C028"

        strsql = strsql & ",tb1.G0C143 as tb1_G0C143"

        strsql = strsql & ",tb1.G0C029 as tb1_G0C029"
        strsql = strsql & ",tb1.G0C030 as tb1_G0C030"

        ' The three message columns are the only text values carried through the recalculation.
        ' Unlike every numeric column, they are read with an explicit NULL check.
        strsql = strsql & ",tb1.MSG101 as tb1_MSG101"
        strsql = strsql & ",tb1.MSG102 as tb1_MSG102"
        strsql = strsql & ",tb1.MSG103 as tb1_MSG103"

        strsql = strsql & ",tb2.G0C180 as tb2_G0C180"
        strsql = strsql & ",tb2.G0C187 as tb2_G0C187"
        strsql = strsql & ",tb2.G0C188 as tb2_G0C188"
        strsql = strsql & ",tb2.G0C189 as tb2_G0C189"

        strsql = strsql & ",tb2.G0C190 as tb2_G0C190"

        strsql = strsql & ",tb2.G0C191 as tb2_G0C191"
        strsql = strsql & ",tb2.G0C192 as tb2_G0C192"

        strsql = strsql & ",tb2.G0C193 as tb2_G0C193"
        strsql = strsql & ",tb2.G0C194 as tb2_G0C194"
        strsql = strsql & ",tb2.G0C195 as tb2_G0C195"
        strsql = strsql & ",tb2.G0C196 as tb2_G0C196"
        strsql = strsql & ",tb2.G0C197 as tb2_G0C197"
        strsql = strsql & ",tb2.G0C198 as tb2_G0C198"
        strsql = strsql & ",tb2.G0C199 as tb2_G0C199"
        strsql = strsql & ",tb2.G0C200 as tb2_G0C200"
        strsql = strsql & ",tb2.G0C201 as tb2_G0C201"
        strsql = strsql & ",tb2.G0C202 as tb2_G0C202"
        strsql = strsql & ",tb2.G0C203 as tb2_G0C203"
        strsql = strsql & ",tb2.G0C204 as tb2_G0C204"
        strsql = strsql & ",tb2.G0C205 as tb2_G0C205"
        strsql = strsql & ",tb2.G0C206 as tb2_G0C206"
        strsql = strsql & ",tb2.G0C207 as tb2_G0C207"
        strsql = strsql & ",tb2.G0C208 as tb2_G0C208"
        strsql = strsql & ",tb2.G0C209 as tb2_G0C209"
        strsql = strsql & ",tb2.G0C210 as tb2_G0C210"
        strsql = strsql & ",tb2.G0C211 as tb2_G0C211"
        strsql = strsql & ",tb2.G0C212 as tb2_G0C212"
        strsql = strsql & ",tb2.G0C213 as tb2_G0C213"
        strsql = strsql & ",tb2.G0C214 as tb2_G0C214"
        strsql = strsql & ",tb2.G0C215 as tb2_G0C215"
        strsql = strsql & ",tb2.G0C216 as tb2_G0C216"
        strsql = strsql & ",tb2.G0C217 as tb2_G0C217"

        strsql = strsql & ",tb2.G0C218 as tb2_G0C218"

        strsql = strsql & ",tb2.G0C219 as tb2_G0C219"

        strsql = strsql & ",tb2.G0C220 as tb2_G0C220"
        strsql = strsql & ",tb2.G0C221 as tb2_G0C221"
        strsql = strsql & ",tb2.G0C222 as tb2_G0C222"
        strsql = strsql & ",tb2.G0C223 as tb2_G0C223"
        strsql = strsql & ",tb2.G0C224 as tb2_G0C224"
        strsql = strsql & ",tb2.G0C225 as tb2_G0C225"
        strsql = strsql & ",tb2.G0C226 as tb2_G0C226"
        strsql = strsql & ",tb2.G0C227 as tb2_G0C227"
        strsql = strsql & ",tb2.G0C228 as tb2_G0C228"
        strsql = strsql & ",tb2.G0C229 as tb2_G0C229"
        strsql = strsql & ",tb2.G0C230 as tb2_G0C230"
        strsql = strsql & ",tb2.G0C231 as tb2_G0C231"
        strsql = strsql & ",tb2.G0C232 as tb2_G0C232"
        strsql = strsql & ",tb2.G0C233 as tb2_G0C233"
        strsql = strsql & ",tb2.G0C234 as tb2_G0C234"
        strsql = strsql & ",tb2.G0C235 as tb2_G0C235"
        strsql = strsql & ",tb2.G0C236 as tb2_G0C236"
        strsql = strsql & ",tb2.G0C237 as tb2_G0C237"
        strsql = strsql & ",tb2.G0C238 as tb2_G0C238"
        strsql = strsql & ",tb2.G0C239 as tb2_G0C239"

        strsql = strsql & ",tb3.G0C240 as tb3_G0C240"
        strsql = strsql & ",tb3.G0C241 as tb3_G0C241"
        strsql = strsql & ",tb3.G0C242 as tb3_G0C242"
        strsql = strsql & ",tb3.G0C243 as tb3_G0C243"

        strsql = strsql & ",tb3.G0C244 as tb3_G0C244"

        strsql = strsql & ",tb3.G0C245 as tb3_G0C245"
        strsql = strsql & ",tb3.G0C246 as tb3_G0C246"

        strsql = strsql & ",tb3.G0C247 as tb3_G0C247"
        strsql = strsql & ",tb3.G0C248 as tb3_G0C248"
        strsql = strsql & ",tb3.G0C249 as tb3_G0C249"
        strsql = strsql & ",tb3.G0C250 as tb3_G0C250"
        strsql = strsql & ",tb3.G0C251 as tb3_G0C251"
        strsql = strsql & ",tb3.G0C252 as tb3_G0C252"
        strsql = strsql & ",tb3.G0C253 as tb3_G0C253"
        strsql = strsql & ",tb3.G0C254 as tb3_G0C254"
        strsql = strsql & ",tb3.G0C255 as tb3_G0C255"

        strsql = strsql & ",tb3.G0C256 as tb3_G0C256"
        strsql = strsql & ",tb3.G0C257 as tb3_G0C257"
        strsql = strsql & ",tb3.G0C258 as tb3_G0C258"
        strsql = strsql & ",tb3.G0C259 as tb3_G0C259"
        strsql = strsql & ",tb3.G0C260 as tb3_G0C260"
        strsql = strsql & ",tb3.G0C261 as tb3_G0C261"
        strsql = strsql & ",tb3.G0C262 as tb3_G0C262"
        strsql = strsql & ",tb3.G0C263 as tb3_G0C263"
        strsql = strsql & ",tb3.G0C264 as tb3_G0C264"
        strsql = strsql & ",tb3.G0C265 as tb3_G0C265"
        strsql = strsql & ",tb3.G0C266 as tb3_G0C266"
        strsql = strsql & ",tb3.G0C267 as tb3_G0C267"
        strsql = strsql & ",tb3.G0C268 as tb3_G0C268"
        strsql = strsql & ",tb3.G0C269 as tb3_G0C269"
        strsql = strsql & ",tb3.G0C270 as tb3_G0C270"
        strsql = strsql & ",tb3.G0C271 as tb3_G0C271"
        strsql = strsql & ",tb3.G0C272 as tb3_G0C272"

        strsql = strsql & ",tb3.G0C273 as tb3_G0C273"
        strsql = strsql & ",tb3.G0C274 as tb3_G0C274"

        strsql = strsql & ",tb3.G0C275 as tb3_G0C275"
        strsql = strsql & ",tb3.G0C276 as tb3_G0C276"

        strsql = strsql & ",tb3.G0C277 as tb3_G0C277"
        strsql = strsql & ",tb3.G0C278 as tb3_G0C278"
        strsql = strsql & ",tb3.G0C279 as tb3_G0C279"
        strsql = strsql & ",tb3.G0C280 as tb3_G0C280"
        strsql = strsql & ",tb3.G0C281 as tb3_G0C281"
        strsql = strsql & ",tb3.G0C282 as tb3_G0C282"
        strsql = strsql & ",tb3.G0C283 as tb3_G0C283"
        strsql = strsql & ",tb3.G0C284 as tb3_G0C284"
        strsql = strsql & ",tb3.G0C285 as tb3_G0C285"
        strsql = strsql & ",tb3.G0C286 as tb3_G0C286"
        strsql = strsql & ",tb3.G0C287 as tb3_G0C287"
        strsql = strsql & ",tb3.G0C288 as tb3_G0C288"
        strsql = strsql & ",tb3.G0C289 as tb3_G0C289"
        strsql = strsql & ",tb3.G0C290 as tb3_G0C290"
        strsql = strsql & ",tb3.G0C291 as tb3_G0C291"
        strsql = strsql & ",tb3.G0C292 as tb3_G0C292"
        strsql = strsql & ",tb3.G0C293 as tb3_G0C293"

        strsql = strsql & ",tb4.G0C294 as tb4_G0C294"
        strsql = strsql & ",tb4.G0C295 as tb4_G0C295"
        strsql = strsql & ",tb4.G0C296 as tb4_G0C296"
        strsql = strsql & ",tb4.G0C297 as tb4_G0C297"

        strsql = strsql & ",tb4.G0C298 as tb4_G0C298"

        strsql = strsql & ",tb4.G0C299 as tb4_G0C299"
        strsql = strsql & ",tb4.G0C300 as tb4_G0C300"

        strsql = strsql & ",tb4.G0C301 as tb4_G0C301"
        strsql = strsql & ",tb4.G0C302 as tb4_G0C302"
        strsql = strsql & ",tb4.G0C303 as tb4_G0C303"
        strsql = strsql & ",tb4.G0C304 as tb4_G0C304"
        strsql = strsql & ",tb4.G0C305 as tb4_G0C305"
        strsql = strsql & ",tb4.G0C306 as tb4_G0C306"
        strsql = strsql & ",tb4.G0C307 as tb4_G0C307"
        strsql = strsql & ",tb4.G0C308 as tb4_G0C308"
        strsql = strsql & ",tb4.G0C309 as tb4_G0C309"
        strsql = strsql & ",tb4.G0C310 as tb4_G0C310"
        strsql = strsql & ",tb4.G0C311 as tb4_G0C311"
        strsql = strsql & ",tb4.G0C312 as tb4_G0C312"
        strsql = strsql & ",tb4.G0C313 as tb4_G0C313"
        strsql = strsql & ",tb4.G0C314 as tb4_G0C314"
        strsql = strsql & ",tb4.G0C315 as tb4_G0C315"
        strsql = strsql & ",tb4.G0C316 as tb4_G0C316"
        strsql = strsql & ",tb4.G0C317 as tb4_G0C317"
        strsql = strsql & ",tb4.G0C318 as tb4_G0C318"
        strsql = strsql & ",tb4.G0C319 as tb4_G0C319"
        strsql = strsql & ",tb4.G0C320 as tb4_G0C320"
        strsql = strsql & ",tb4.G0C321 as tb4_G0C321"
        strsql = strsql & ",tb4.G0C322 as tb4_G0C322"
        strsql = strsql & ",tb4.G0C323 as tb4_G0C323"

        strsql = strsql & ",tb4.G0C324 as tb4_G0C324"
        strsql = strsql & ",tb4.G0C325 as tb4_G0C325"
        strsql = strsql & ",tb4.G0C326 as tb4_G0C326"

        strsql = strsql & ",tb4.G0C327 as tb4_G0C327"
        strsql = strsql & ",tb4.G0C328 as tb4_G0C328"

        strsql = strsql & ",tb4.G0C329 as tb4_G0C329"
        strsql = strsql & ",tb4.G0C330 as tb4_G0C330"
        strsql = strsql & ",tb4.G0C331 as tb4_G0C331"
        strsql = strsql & ",tb4.G0C332 as tb4_G0C332"
        strsql = strsql & ",tb4.G0C333 as tb4_G0C333"
        strsql = strsql & ",tb4.G0C334 as tb4_G0C334"
        strsql = strsql & ",tb4.G0C335 as tb4_G0C335"
        strsql = strsql & ",tb4.G0C336 as tb4_G0C336"
        strsql = strsql & ",tb4.G0C337 as tb4_G0C337"
        strsql = strsql & ",tb4.G0C338 as tb4_G0C338"
        strsql = strsql & ",tb4.G0C339 as tb4_G0C339"
        strsql = strsql & ",tb4.G0C340 as tb4_G0C340"
        strsql = strsql & ",tb4.G0C341 as tb4_G0C341"
        strsql = strsql & ",tb4.G0C342 as tb4_G0C342"
        strsql = strsql & ",tb4.G0C343 as tb4_G0C343"
        strsql = strsql & ",tb4.G0C344 as tb4_G0C344"
        strsql = strsql & ",tb4.G0C345 as tb4_G0C345"
        strsql = strsql & ",tb4.G0C346 as tb4_G0C346"
        strsql = strsql & ",tb4.G0C347 as tb4_G0C347"

        strsql = strsql & ",tb5.G0C510 as tb5_G0C510"

        strsql = strsql & ",tb5.G0C511 as tb5_G0C511"
        strsql = strsql & ",tb5.G0C512 as tb5_G0C512"

        strsql = strsql & ",tb5.G0C513 as tb5_G0C513"
        strsql = strsql & ",tb5.G0C514 as tb5_G0C514"
        strsql = strsql & ",tb5.G0C515 as tb5_G0C515"
        strsql = strsql & ",tb5.G0C516 as tb5_G0C516"
        strsql = strsql & ",tb5.G0C517 as tb5_G0C517"

        strsql = strsql & ",tb5.G0C518 as tb5_G0C518"

        strsql = strsql & ",tb5.G0C519 as tb5_G0C519"
        strsql = strsql & ",tb5.G0C520 as tb5_G0C520"
        strsql = strsql & ",tb5.G0C521 as tb5_G0C521"
        strsql = strsql & ",tb5.G0C522 as tb5_G0C522"
        strsql = strsql & ",tb5.G0C523 as tb5_G0C523"
        strsql = strsql & ",tb5.G0C524 as tb5_G0C524"
        strsql = strsql & ",tb5.G0C525 as tb5_G0C525"
        strsql = strsql & ",tb5.G0C526 as tb5_G0C526"
        strsql = strsql & ",tb5.G0C527 as tb5_G0C527"
        strsql = strsql & ",tb5.G0C528 as tb5_G0C528"

        strsql = strsql & ",tb5.G0C529 as tb5_G0C529"
        strsql = strsql & ",tb5.G0C530 as tb5_G0C530"
        strsql = strsql & ",tb5.G0C531 as tb5_G0C531"
        strsql = strsql & ",tb5.G0C532 as tb5_G0C532"

        strsql = strsql & ",tb5.G0C533 as tb5_G0C533"

        strsql = strsql & ",tb5.G0C534 as tb5_G0C534"
        strsql = strsql & ",tb5.G0C535 as tb5_G0C535"

        strsql = strsql & ",tb5.G0C536 as tb5_G0C536"
        strsql = strsql & ",tb5.G0C537 as tb5_G0C537"
        strsql = strsql & ",tb5.G0C538 as tb5_G0C538"
        strsql = strsql & ",tb5.G0C539 as tb5_G0C539"
        strsql = strsql & ",tb5.G0C540 as tb5_G0C540"
        strsql = strsql & ",tb5.G0C541 as tb5_G0C541"

        strsql = strsql & ",tb5.G0C542 as tb5_G0C542"

        strsql = strsql & ",tb5.G0C543 as tb5_G0C543"
        strsql = strsql & ",tb5.G0C544 as tb5_G0C544"
        strsql = strsql & ",tb5.G0C545 as tb5_G0C545"
        strsql = strsql & ",tb5.G0C546 as tb5_G0C546"
        strsql = strsql & ",tb5.G0C547 as tb5_G0C547"
        strsql = strsql & ",tb5.G0C548 as tb5_G0C548"

        strsql = strsql & ",tb5.G0C627 as tb5_G0C627"
        strsql = strsql & ",tb5.G0C628 as tb5_G0C628"
        strsql = strsql & ",tb5.G0C629 as tb5_G0C629"
        strsql = strsql & ",tb5.G0C630 as tb5_G0C630"
        strsql = strsql & ",tb5.G0C631 as tb5_G0C631"

        strsql = strsql & ",tb5.G0C549 as tb5_G0C549"
        strsql = strsql & ",tb5.G0C550 as tb5_G0C550"
        strsql = strsql & ",tb5.G0C551 as tb5_G0C551"

        strsql = strsql & ",tb5.G0C552 as tb5_G0C552"
        strsql = strsql & ",tb5.G0C553 as tb5_G0C553"
        strsql = strsql & ",tb5.G0C554 as tb5_G0C554"
        strsql = strsql & ",tb5.G0C555 as tb5_G0C555"
        strsql = strsql & ",tb5.G0C556 as tb5_G0C556"
        strsql = strsql & ",tb5.G0C557 as tb5_G0C557"
        strsql = strsql & ",tb5.G0C558 as tb5_G0C558"

        ' GETUC0 is the driving table. The month filter, the prefecture filter, the HCD range and
        ' the 保険者マスタ subquery all test tb1 columns, and the other four tables are reached only
        ' through the join conditions below.
        strsql = strsql & " from GETUC0 as tb1"
        ' The inner joins on TCD, HCD and TUKI mean a key is recalculated only when all five
        ' tables have a row for it. If any one of them is missing, none of the five rows is
        ' updated. If a table holds two rows for one key, the join repeats that key, and the other
        ' tables' rows are updated once per combination.
        strsql = strsql & " inner join GETUC02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.TUKI =  tb2.TUKI"
        strsql = strsql & " inner join GETUC03 as tb3 on tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD and tb1.TUKI =  tb3.TUKI"
        strsql = strsql & " inner join GETUC04 as tb4 on tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD and tb1.TUKI =  tb4.TUKI"
        strsql = strsql & " inner join GETUC05 as tb5 on tb1.TCD =  tb5.TCD and tb1.HCD =  tb5.HCD and tb1.TUKI =  tb5.TUKI"

        ' Both bounds of the BETWEEN are gﾈﾝｹﾞﾂ, so exactly one month is selected. The fixed lower
        ' bound on TUKI still excludes earlier months, even when gﾈﾝｹﾞﾂ names one of them. An HCD
        ' outside 1 to 887 is never touched, even when it is passed as gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ or flagged in
        ' 保険者マスタ. In mode 1, an insurer with no 保険者マスタ row gets NULL from the subquery and is
        ' skipped.
        strsql = strsql & "  where tb1.TUKI >= '2008/06/01' and tb1.TUKI between '" & gﾈﾝｹﾞﾂ & "' and '" & gﾈﾝｹﾞﾂ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and ((tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and " & gikbn1.ToString & " = 0) or ((select SEL from 保険者マスタ where TCD = tb1.TCD and HCD = tb1.HCD) = 1 and " & gikbn1.ToString & " = 1)) and tb1.HCD between 001 and 887;"

        ' Everything from running the query to the last UPDATE sits in one Try, so any failure is
        ' caught by the same handler. That includes a bad column conversion or a failed statement
        ' on any row. No transaction is begun in this function.
        Try

            ' The reader stays open for the whole loop, so every UPDATE below is issued while the
            ' SELECT result is still being read.
            dataReader = db.ExecuteSql2(strsql)

            ' On an empty result, Read would return False at once, so this check only skips the
            ' loop early. Removing it would not change what is written or returned.
            If dataReader.HasRows Then
                ' Each Read moves to the next joined row. Every value that iteration needs is
                ' copied into locals before the first UPDATE is built, so all calculations use the
                ' values as selected and not anything written earlier in the same iteration.
                While dataReader.Read

                    'tb1
                    Dim Val_G0C001 As Decimal = dataReader("tb1_G0C001")
                    ' Each reader value comes back as Object and is converted to Decimal on
                    ' assignment. This applies to this read and every other numeric read. A NULL
                    ' arrives as DBNull, which cannot be converted to Decimal, so a NULL in any
                    ' read column makes the assignment throw. The whole call then ends in the
                    ' Catch block at that row.
                    Dim Val_G0C002 As Decimal = dataReader("tb1_G0C002")
                    Dim Val_G0C003 As Decimal = dataReader("tb1_G0C003")
                    ' G0C004 is not read; it is taken as 0. The balance below therefore ignores
                    ' its stored value, and G0C005 is written as 0 on every run. The same pattern
                    ' holds for G0C184/G0C185, G0C190/G0C191, G0C196/G0C197, G0C244/G0C245,
                    ' G0C250/G0C251, G0C299 and G0C305.
                    Dim Val_G0C004 As Decimal = 0
                    ' G0C006 is the last term subtracted in the first balance and is also added
                    ' into G0C030.
                    Dim Val_G0C006 As Decimal = dataReader("tb1_G0C006")

                    ' The G0C182 group has no *_1 variable. Its balance is computed inline where
                    ' G0C184 is written, so no total can include it by accident.
                    Dim Val_G0C182 As Decimal = dataReader("tb1_G0C182")
                    Dim Val_G0C183 As Decimal = dataReader("tb1_G0C183")
                    Dim Val_G0C184 As Decimal = 0
                    Dim Val_G0C186 As Decimal = dataReader("tb1_G0C186")

                    ' G0C094 enters only G0C025. G0C095 and G0C098 feed the negated balance
                    ' Val_G0C096_1 and are also added into G0C027 and G0C030.
                    Dim Val_G0C094 As Decimal = dataReader("tb1_G0C094")
                    Dim Val_G0C095 As Decimal = dataReader("tb1_G0C095")
                    Dim Val_G0C098 As Decimal = dataReader("tb1_G0C098")

                    ' G0C007 appears only in the sum G0C019 and never in a balance. G0C008, G0C009
                    ' and G0C012 feed both the G0C010 balance and the matching totals G0C020,
                    ' G0C021 and G0C024.
                    Dim Val_G0C007 As Decimal = dataReader("tb1_G0C007")
                    Dim Val_G0C008 As Decimal = dataReader("tb1_G0C008")
                    Dim Val_G0C009 As Decimal = dataReader("tb1_G0C009")
                    Dim Val_G0C012 As Decimal = dataReader("tb1_G0C012")

                    'tb5
                    Dim Val_G0C510 As Decimal = dataReader("tb5_G0C510")

                    ' Like G0C007 to G0C012, the four tb5 groups starting at G0C510, G0C515,
                    ' G0C520 and G0C525 feed GETUC0's totals G0C019 to G0C024. They do not feed
                    ' GETUC05's own totals.
                    Dim Val_G0C511 As Decimal = dataReader("tb5_G0C511")
                    Dim Val_G0C512 As Decimal = dataReader("tb5_G0C512")

                    Dim Val_G0C514 As Decimal = dataReader("tb5_G0C514")
                    Dim Val_G0C515 As Decimal = dataReader("tb5_G0C515")
                    Dim Val_G0C516 As Decimal = dataReader("tb5_G0C516")
                    Dim Val_G0C517 As Decimal = dataReader("tb5_G0C517")

                    Dim Val_G0C519 As Decimal = dataReader("tb5_G0C519")
                    Dim Val_G0C520 As Decimal = dataReader("tb5_G0C520")
                    Dim Val_G0C521 As Decimal = dataReader("tb5_G0C521")
                    Dim Val_G0C522 As Decimal = dataReader("tb5_G0C522")

                    Dim Val_G0C524 As Decimal = dataReader("tb5_G0C524")
                    Dim Val_G0C525 As Decimal = dataReader("tb5_G0C525")
                    Dim Val_G0C526 As Decimal = dataReader("tb5_G0C526")
                    Dim Val_G0C527 As Decimal = dataReader("tb5_G0C527")

                    Dim Val_G0C529 As Decimal = dataReader("tb5_G0C529")

                    'tb1
                    Dim Val_G0C013 As Decimal = dataReader("tb1_G0C013")
                    ' The G0C013 group is the second of the six behind G0C019 to G0C024. Its
                    ' balance goes to G0C016, and G0C017 is written as 0.
                    Dim Val_G0C014 As Decimal = dataReader("tb1_G0C014")
                    Dim Val_G0C015 As Decimal = dataReader("tb1_G0C015")
                    Dim Val_G0C018 As Decimal = dataReader("tb1_G0C018")

                    Dim Val_G0C145 As Decimal = dataReader("tb1_G0C145")
                    Dim Val_G0C146 As Decimal = dataReader("tb1_G0C146")
                    Dim Val_G0C150 As Decimal = dataReader("tb1_G0C150")

                    ' The G0C099 group feeds the grand totals G0C025 to G0C030 directly rather
                    ' than through G0C019 to G0C024. Its balance is stored in G0C102 and added
                    ' into G0C028, and G0C103 is written as 0.
                    Dim Val_G0C099 As Decimal = dataReader("tb1_G0C099")
                    Dim Val_G0C100 As Decimal = dataReader("tb1_G0C100")
                    Dim Val_G0C101 As Decimal = dataReader("tb1_G0C101")
                    Dim Val_G0C104 As Decimal = dataReader("tb1_G0C104")

                    'tb5
                    Dim Val_G0C530 As Decimal = dataReader("tb5_G0C530")

                    ' From G0C530 on, the tb5 groups feed GETUC05's own totals G0C554 to G0C558.
                    ' They add nothing to GETUC0.
                    Dim Val_G0C531 As Decimal = dataReader("tb5_G0C531")
                    Dim Val_G0C532 As Decimal = dataReader("tb5_G0C532")

                    Dim Val_G0C534 As Decimal = dataReader("tb5_G0C534")
                    ' G0C536, G0C537 and G0C539 serve only the inline balance written to G0C538.
                    Dim Val_G0C536 As Decimal = dataReader("tb5_G0C536")
                    Dim Val_G0C537 As Decimal = dataReader("tb5_G0C537")
                    Dim Val_G0C539 As Decimal = dataReader("tb5_G0C539")

                    ' The G0C540 group has no second term. G0C540 is only summed into G0C554, and
                    ' its balance is the negated Val_G0C542_1.
                    Dim Val_G0C540 As Decimal = dataReader("tb5_G0C540")
                    Dim Val_G0C541 As Decimal = dataReader("tb5_G0C541")
                    Dim Val_G0C543 As Decimal = dataReader("tb5_G0C543")

                    Dim Val_G0C544 As Decimal = dataReader("tb5_G0C544")
                    Dim Val_G0C545 As Decimal = dataReader("tb5_G0C545")
                    Dim Val_G0C546 As Decimal = dataReader("tb5_G0C546")
                    Dim Val_G0C548 As Decimal = dataReader("tb5_G0C548")

                    ' G0C628, G0C629 and G0C631 are written back with the values read here, and
                    ' G0C630 is derived from them inline.
                    Dim Val_G0C628 As Decimal = dataReader("tb5_G0C628")
                    Dim Val_G0C629 As Decimal = dataReader("tb5_G0C629")
                    Dim Val_G0C631 As Decimal = dataReader("tb5_G0C631")

                    ' The G0C549 group is the last of the four groups behind G0C554 to G0C558. Its
                    ' balance goes to G0C552.
                    Dim Val_G0C549 As Decimal = dataReader("tb5_G0C549")
                    Dim Val_G0C550 As Decimal = dataReader("tb5_G0C550")
                    Dim Val_G0C551 As Decimal = dataReader("tb5_G0C551")
                    Dim Val_G0C553 As Decimal = dataReader("tb5_G0C553")

                    'tb2
                    Dim Val_G0C187 As Decimal = dataReader("tb2_G0C187")
                    ' In the G0C187 group, the balance subtracts four terms, with G0C190 fixed at
                    ' 0. The group then contributes to all five GETUC02 totals.
                    Dim Val_G0C188 As Decimal = dataReader("tb2_G0C188")
                    Dim Val_G0C189 As Decimal = dataReader("tb2_G0C189")
                    Dim Val_G0C190 As Decimal = 0
                    Dim Val_G0C192 As Decimal = dataReader("tb2_G0C192")

                    Dim Val_G0C194 As Decimal = dataReader("tb2_G0C194")
                    Dim Val_G0C195 As Decimal = dataReader("tb2_G0C195")
                    Dim Val_G0C196 As Decimal = 0
                    Dim Val_G0C198 As Decimal = dataReader("tb2_G0C198")

                    ' G0C199 is only summed into G0C234, and G0C200 and G0C203 enter both the
                    ' negated balance and the totals G0C236 and G0C239.
                    Dim Val_G0C199 As Decimal = dataReader("tb2_G0C199")
                    Dim Val_G0C200 As Decimal = dataReader("tb2_G0C200")
                    Dim Val_G0C203 As Decimal = dataReader("tb2_G0C203")

                    ' The G0C216 and G0C228 groups are plain three-term balances. They are stored
                    ' in G0C219 and G0C231 and appear in every GETUC02 total.
                    Dim Val_G0C216 As Decimal = dataReader("tb2_G0C216")
                    Dim Val_G0C217 As Decimal = dataReader("tb2_G0C217")
                    Dim Val_G0C218 As Decimal = dataReader("tb2_G0C218")
                    Dim Val_G0C221 As Decimal = dataReader("tb2_G0C221")

                    ' G0C223, G0C224 and G0C227 are read only to be written back unchanged and to
                    ' derive G0C225 inline.
                    Dim Val_G0C223 As Decimal = dataReader("tb2_G0C223")
                    Dim Val_G0C224 As Decimal = dataReader("tb2_G0C224")
                    Dim Val_G0C227 As Decimal = dataReader("tb2_G0C227")

                    Dim Val_G0C228 As Decimal = dataReader("tb2_G0C228")
                    Dim Val_G0C229 As Decimal = dataReader("tb2_G0C229")
                    Dim Val_G0C230 As Decimal = dataReader("tb2_G0C230")
                    Dim Val_G0C233 As Decimal = dataReader("tb2_G0C233")

                    'tb3
                    Dim Val_G0C241 As Decimal = dataReader("tb3_G0C241")
                    ' Every GETUC03 column read below is the matching GETUC02 column number plus
                    ' 54, for example G0C187 to G0C241 and G0C233 to G0C287. The GETUC03 totals
                    ' G0C288 to G0C293 are likewise G0C234 to G0C239 plus 54, so the two blocks
                    ' can be checked against each other by that offset.
                    Dim Val_G0C242 As Decimal = dataReader("tb3_G0C242")
                    Dim Val_G0C243 As Decimal = dataReader("tb3_G0C243")
                    Dim Val_G0C244 As Decimal = 0
                    Dim Val_G0C246 As Decimal = dataReader("tb3_G0C246")

                    Dim Val_G0C248 As Decimal = dataReader("tb3_G0C248")
                    Dim Val_G0C249 As Decimal = dataReader("tb3_G0C249")
                    Dim Val_G0C250 As Decimal = 0
                    Dim Val_G0C252 As Decimal = dataReader("tb3_G0C252")

                    Dim Val_G0C253 As Decimal = dataReader("tb3_G0C253")
                    Dim Val_G0C254 As Decimal = dataReader("tb3_G0C254")
                    Dim Val_G0C257 As Decimal = dataReader("tb3_G0C257")

                    Dim Val_G0C270 As Decimal = dataReader("tb3_G0C270")
                    Dim Val_G0C271 As Decimal = dataReader("tb3_G0C271")
                    Dim Val_G0C272 As Decimal = dataReader("tb3_G0C272")
                    Dim Val_G0C275 As Decimal = dataReader("tb3_G0C275")

                    Dim Val_G0C277 As Decimal = dataReader("tb3_G0C277")
                    Dim Val_G0C278 As Decimal = dataReader("tb3_G0C278")
                    Dim Val_G0C281 As Decimal = dataReader("tb3_G0C281")

                    Dim Val_G0C282 As Decimal = dataReader("tb3_G0C282")
                    Dim Val_G0C283 As Decimal = dataReader("tb3_G0C283")
                    Dim Val_G0C284 As Decimal = dataReader("tb3_G0C284")
                    Dim Val_G0C287 As Decimal = dataReader("tb3_G0C287")

                    'tb4

                    Dim Val_G0C295 As Decimal = dataReader("tb4_G0C295")
                    Dim Val_G0C296 As Decimal = dataReader("tb4_G0C296")
                    Dim Val_G0C297 As Decimal = dataReader("tb4_G0C297")

                    Dim Val_G0C299 As Decimal = 0
                    Dim Val_G0C300 As Decimal = dataReader("tb4_G0C300")

                    Dim Val_G0C302 As Decimal = dataReader("tb4_G0C302")
                    Dim Val_G0C303 As Decimal = dataReader("tb4_G0C303")

                    Dim Val_G0C305 As Decimal = 0
                    Dim Val_G0C306 As Decimal = dataReader("tb4_G0C306")

                    Dim Val_G0C307 As Decimal = dataReader("tb4_G0C307")
                    Dim Val_G0C308 As Decimal = dataReader("tb4_G0C308")
                    Dim Val_G0C311 As Decimal = dataReader("tb4_G0C311")

                    Dim Val_G0C324 As Decimal = dataReader("tb4_G0C324")
                    Dim Val_G0C325 As Decimal = dataReader("tb4_G0C325")
                    Dim Val_G0C326 As Decimal = dataReader("tb4_G0C326")

                    Dim Val_G0C329 As Decimal = dataReader("tb4_G0C329")
                    Dim Val_G0C331 As Decimal = dataReader("tb4_G0C331")

                    Dim Val_G0C332 As Decimal = dataReader("tb4_G0C332")

                    Dim Val_G0C335 As Decimal = dataReader("tb4_G0C335")
                    Dim Val_G0C336 As Decimal = dataReader("tb4_G0C336")

                    Dim Val_G0C337 As Decimal = dataReader("tb4_G0C337")
                    Dim Val_G0C338 As Decimal = dataReader("tb4_G0C338")
                    Dim Val_G0C341 As Decimal = dataReader("tb4_G0C341")

                    'tb1
                    Dim Val_G0C004_1 As Decimal = Val_G0C002 - Val_G0C003 - Val_G0C004 - Val_G0C006
                    ' This group has no amount to subtract from, so its balance is the negated
                    ' sum. For example, G0C095 = 10 and G0C098 = 5 give -15. This matches G0C026
                    ' below, which has no term from this group. The same applies to G0C542,
                    ' G0C201, G0C255 and G0C309.
                    Dim Val_G0C096_1 As Decimal = 0 - Val_G0C095 - Val_G0C098
                    ' Example: G0C008 = 200, G0C009 = 120 and G0C012 = 30 give G0C010 = 200 - 120
                    ' - 30 = 50.
                    Dim Val_G0C010_1 As Decimal = Val_G0C008 - Val_G0C009 - Val_G0C012
                    ' These variable names do not match the columns they are stored in.
                    ' Val_G0C514_1 goes to G0C513, Val_G0C517_1 to G0C518, Val_G0C522_1 to G0C523
                    ' and Val_G0C527_1 to G0C528. Go by the UPDATE of GETUC05, not by the name.
                    Dim Val_G0C514_1 As Decimal = Val_G0C511 - Val_G0C512 - Val_G0C514
                    ' Example: G0C516 = 70, G0C517 = 40 and G0C519 = 5 give 25, which the GETUC05
                    ' update stores in G0C518.
                    Dim Val_G0C517_1 As Decimal = Val_G0C516 - Val_G0C517 - Val_G0C519
                    Dim Val_G0C522_1 As Decimal = Val_G0C521 - Val_G0C522 - Val_G0C524
                    Dim Val_G0C527_1 As Decimal = Val_G0C526 - Val_G0C527 - Val_G0C529
                    Dim Val_G0C016_1 As Decimal = Val_G0C014 - Val_G0C015 - Val_G0C018

                    ' Column totals over six groups, starting at G0C007, G0C013, G0C510, G0C515,
                    ' G0C520 and G0C525, taken across tb1 and tb5. Every balance is second minus
                    ' third minus last, so G0C022 always equals G0C020 - G0C021 - G0C024. A change
                    ' to one balance formula must be mirrored in these totals to keep that
                    ' equality.
                    Dim Val_G0C019 As Decimal = Val_G0C007 + Val_G0C013 + Val_G0C510 + Val_G0C515 + Val_G0C520 + Val_G0C525
                    ' Worked check: with G0C008 = 200, G0C009 = 120, G0C012 = 30 and every other
                    ' term 0, G0C020 = 200, G0C021 = 120 and G0C024 = 30. G0C022 is then 50, which
                    ' equals 200 - 120 - 30.
                    Dim Val_G0C020 As Decimal = Val_G0C008 + Val_G0C014 + Val_G0C511 + Val_G0C516 + Val_G0C521 + Val_G0C526
                    Dim Val_G0C021 As Decimal = Val_G0C009 + Val_G0C015 + Val_G0C512 + Val_G0C517 + Val_G0C522 + Val_G0C527
                    Dim Val_G0C022 As Decimal = Val_G0C010_1 + Val_G0C016_1 + Val_G0C514_1 + Val_G0C517_1 + Val_G0C522_1 + Val_G0C527_1
                    Dim Val_G0C024 As Decimal = Val_G0C012 + Val_G0C018 + Val_G0C514 + Val_G0C519 + Val_G0C524 + Val_G0C529

                    ' This balance enters G0C028 directly. It is not part of G0C022, because its
                    ' group is outside the six-group totals.
                    Dim Val_G0C102_1 As Decimal = Val_G0C100 - Val_G0C101 - Val_G0C104

                    'tb5
                    Dim Val_G0C533_1 As Decimal = Val_G0C531 - Val_G0C532 - Val_G0C534
                    Dim Val_G0C542_1 As Decimal = 0 - Val_G0C541 - Val_G0C543
                    ' Example: G0C545 = 90, G0C546 = 50 and G0C548 = 10 give G0C547 = 30. With
                    ' G0C533_1, G0C542_1 and G0C552_1, it is summed into G0C557.
                    Dim Val_G0C547_1 As Decimal = Val_G0C545 - Val_G0C546 - Val_G0C548
                    Dim Val_G0C552_1 As Decimal = Val_G0C550 - Val_G0C551 - Val_G0C553

                    'tb2
                    Dim Val_G0C190_1 As Decimal = Val_G0C188 - Val_G0C189 - Val_G0C190 - Val_G0C192
                    Dim Val_G0C201_1 As Decimal = 0 - Val_G0C200 - Val_G0C203
                    ' Example: G0C217 = 60, G0C218 = 45 and G0C221 = 5 give G0C219 = 10.
                    Dim Val_G0C219_1 As Decimal = Val_G0C217 - Val_G0C218 - Val_G0C221
                    Dim Val_G0C231_1 As Decimal = Val_G0C229 - Val_G0C230 - Val_G0C233

                    'tb3
                    Dim Val_G0C244_1 As Decimal = Val_G0C242 - Val_G0C243 - Val_G0C244 - Val_G0C246
                    Dim Val_G0C255_1 As Decimal = 0 - Val_G0C254 - Val_G0C257
                    ' Same shape as G0C219 in GETUC02, with column numbers 54 higher.
                    Dim Val_G0C273_1 As Decimal = Val_G0C271 - Val_G0C272 - Val_G0C275
                    Dim Val_G0C285_1 As Decimal = Val_G0C283 - Val_G0C284 - Val_G0C287

                    'tb4
                    Dim Val_G0C298_1 As Decimal = Val_G0C296 - Val_G0C297 - Val_G0C299 - Val_G0C300
                    Dim Val_G0C309_1 As Decimal = 0 - Val_G0C308 - Val_G0C311
                    ' Same shape as G0C273 in GETUC03, with column numbers 54 higher.
                    Dim Val_G0C327_1 As Decimal = Val_G0C325 - Val_G0C326 - Val_G0C329
                    Dim Val_G0C339_1 As Decimal = Val_G0C337 - Val_G0C338 - Val_G0C341

                    'tb1
                    Dim MSG101_1 As String = If(IsDBNull(dataReader("tb1_MSG101")), "", dataReader("tb1_MSG101"))
                    ' If here is the two-branch operator, so the reader value is fetched again
                    ' only when it is not NULL. Its Object result is converted to String on
                    ' assignment.
                    Dim MSG102_1 As String = If(IsDBNull(dataReader("tb1_MSG102")), "", dataReader("tb1_MSG102"))
                    Dim MSG103_1 As String = If(IsDBNull(dataReader("tb1_MSG103")), "", dataReader("tb1_MSG103"))

                    'UPDATE GETUC0
                    strsql = "UPDATE GETUC0 SET "

                    ' Every column set to 0 here, and in the other UPDATEs, is cleared on each
                    ' recalculation whatever it held before.
                    strsql &= " G0C093 =  " & 0
                    ' No column that these UPDATEs give a new value is among the inputs read
                    ' above. Columns that are read and written, such as G0C145 or G0C628, get back
                    ' the value just read. Running the function again on unchanged data therefore
                    ' stores the same results, and the order of the five UPDATEs does not change
                    ' any computed value.
                    strsql &= ",G0C004 =  " & Val_G0C004_1
                    strsql &= ",G0C140 =  " & 0
                    strsql &= ",G0C005 =  " & Val_G0C004
                    ' Arithmetic binds tighter than &, so each expression here is evaluated as a
                    ' Decimal before it is appended to the SQL text. A negative result appears as
                    ' a leading minus sign.
                    strsql &= ",G0C184 =  " & Val_G0C182 - Val_G0C183 - Val_G0C184 - Val_G0C186
                    ' Val_G0C184 is always 0 here, so G0C185 is cleared on every run.
                    strsql &= ",G0C185 =  " & Val_G0C184
                    strsql &= ",G0C096 =  " & Val_G0C096_1
                    strsql &= ",G0C097 =  " & 0
                    strsql &= ",G0C010 =  " & Val_G0C010_1
                    strsql &= ",G0C141 =  " & 0
                    strsql &= ",G0C011 =  " & 0
                    strsql &= ",G0C016 =  " & Val_G0C016_1
                    strsql &= ",G0C017 =  " & 0
                    ' G0C019 to G0C024 come straight from the locals computed above. G0C023 is
                    ' written as 0 and is not part of any total.
                    strsql &= ",G0C019 =  " & Val_G0C019
                    strsql &= ",G0C020 =  " & Val_G0C020
                    strsql &= ",G0C021 =  " & Val_G0C021
                    strsql &= ",G0C022 =  " & Val_G0C022
                    strsql &= ",G0C142 =  " & 0
                    strsql &= ",G0C023 =  " & 0
                    strsql &= ",G0C024 =  " & Val_G0C024
                    ' G0C145, G0C146 and G0C150 are written back unchanged; only G0C147 is
                    ' derived. For example, 80, 50 and 10 give G0C147 = 20. This group, like the
                    ' G0C182 group, is not part of the G0C025 to G0C030 totals.
                    strsql &= ",G0C145 =  " & Val_G0C145
                    strsql &= ",G0C146 =  " & Val_G0C146
                    strsql &= ",G0C147 =  " & Val_G0C145 - Val_G0C146 - Val_G0C150
                    strsql &= ",G0C148 =  " & 0
                    strsql &= ",G0C149 =  " & 0
                    strsql &= ",G0C150 =  " & Val_G0C150
                    ' G0C102 and G0C103 follow the same balance-then-zero pairing as G0C010/G0C011
                    ' and G0C016/G0C017.
                    strsql &= ",G0C102 =  " & Val_G0C102_1
                    strsql &= ",G0C103 =  " & 0

                    ' Grand totals of the whole row. With G0C004 taken as 0, G0C028 always equals
                    ' G0C026 - G0C027 - G0C030, because each of its four terms is a balance built
                    ' from the matching terms of those columns.
                    strsql &= ",G0C025 =  " & Val_G0C001 + Val_G0C094 + Val_G0C019 + Val_G0C099
                    ' Example with only G0C002 = 100, G0C003 = 30 and G0C006 = 20 nonzero: G0C026
                    ' = 100, G0C027 = 30, G0C030 = 20, and G0C028 = Val_G0C004_1 = 50, which
                    ' equals 100 - 30 - 20.
                    strsql &= ",G0C026 =  " & Val_G0C002 + Val_G0C020 + Val_G0C100
                    strsql &= ",G0C027 =  " & Val_G0C003 + Val_G0C095 + Val_G0C021 + Val_G0C101
                    strsql &= ",G0C028 =  " & Val_G0C004_1 + Val_G0C096_1 + Val_G0C022 + Val_G0C102_1
                    strsql &= ",G0C143 =  " & 0
                    strsql &= ",G0C029 =  " & 0
                    strsql &= ",G0C030 =  " & Val_G0C006 + Val_G0C098 + Val_G0C024 + Val_G0C104

                    ' A NULL message was read as an empty string, so it is written back as ''
                    ' rather than NULL. Single quotes are doubled so the text stays inside the SQL
                    ' string literal.
                    strsql &= ",MSG101 =  '" & MSG101_1.Replace("'", "''") & "'"
                    strsql &= ",MSG102 =  '" & MSG102_1.Replace("'", "''") & "'"
                    strsql &= ",MSG103 =  '" & MSG103_1.Replace("'", "''") & "'"

                    ' Each table is updated by its own PKSEQ taken from the joined row, not by
                    ' TCD, HCD and TUKI.
                    strsql += " where PKSEQ = " & dataReader("tb1_PKSEQ") & ";"

                    ' If this call throws, the iteration stops before GETUC02 to GETUC05 are
                    ' updated for the same joined row, and control goes to the Catch block.
                    db.ExecuteSql(strsql)


                    'UPDATE GETUC02
                    strsql = "UPDATE GETUC02 SET "
                    strsql &= " G0C180 =  " & 0
                    ' Example: G0C188 = 80, G0C189 = 30 and G0C192 = 10 give G0C190 = 40, because
                    ' the G0C190 term is fixed at 0.
                    strsql &= ",G0C190 =  " & Val_G0C190_1
                    strsql &= ",G0C191 =  " & Val_G0C190
                    ' Inline balance for the G0C194 group, matching G0C184 in GETUC0. G0C197 then
                    ' receives Val_G0C196, which is always 0.
                    strsql &= ",G0C196 =  " & Val_G0C194 - Val_G0C195 - Val_G0C196 - Val_G0C198
                    strsql &= ",G0C197 =  " & Val_G0C196
                    strsql &= ",G0C201 =  " & Val_G0C201_1
                    strsql &= ",G0C202 =  " & 0
                    strsql &= ",G0C204 =  " & 0
                    strsql &= ",G0C205 =  " & 0
                    strsql &= ",G0C206 =  " & 0
                    strsql &= ",G0C207 =  " & 0
                    strsql &= ",G0C208 =  " & 0
                    strsql &= ",G0C209 =  " & 0
                    strsql &= ",G0C210 =  " & 0
                    strsql &= ",G0C211 =  " & 0
                    strsql &= ",G0C212 =  " & 0
                    strsql &= ",G0C213 =  " & 0
                    strsql &= ",G0C214 =  " & 0
                    strsql &= ",G0C215 =  " & 0
                    strsql &= ",G0C219 =  " & Val_G0C219_1
                    strsql &= ",G0C220 =  " & 0
                    ' G0C222 is copied from the reader straight into the SQL text. It does not
                    ' pass through the Decimal conversion used for the other columns.
                    strsql += ",G0C222 =  " & dataReader("tb2_G0C222")
                    ' Only G0C225 is derived from this group. For example, G0C223 = 50, G0C224 =
                    ' 35 and G0C227 = 5 give 10.
                    strsql &= ",G0C223 =  " & Val_G0C223
                    strsql &= ",G0C224 =  " & Val_G0C224
                    strsql &= ",G0C225 =  " & Val_G0C223 - Val_G0C224 - Val_G0C227
                    strsql &= ",G0C226 =  " & 0
                    strsql &= ",G0C227 =  " & Val_G0C227
                    strsql &= ",G0C231 =  " & Val_G0C231_1
                    strsql &= ",G0C232 =  " & 0
                    ' Totals for GETUC02. G0C237 always equals G0C235 - G0C236 - G0C239, for the
                    ' same reason as G0C028. The groups starting at G0C194 and G0C223 are not
                    ' included in these totals.
                    strsql &= ",G0C234 =  " & Val_G0C187 + Val_G0C199 + Val_G0C216 + Val_G0C228
                    ' Only three columns are summed here because the G0C199 group has no second
                    ' term. G0C234 and G0C236 each sum four.
                    strsql &= ",G0C235 =  " & Val_G0C188 + Val_G0C217 + Val_G0C229
                    strsql &= ",G0C236 =  " & Val_G0C189 + Val_G0C200 + Val_G0C218 + Val_G0C230
                    strsql &= ",G0C237 =  " & Val_G0C190_1 + Val_G0C201_1 + Val_G0C219_1 + Val_G0C231_1
                    strsql &= ",G0C238 =  " & 0
                    strsql &= ",G0C239 =  " & Val_G0C192 + Val_G0C203 + Val_G0C221 + Val_G0C233

                    strsql += " where PKSEQ = " & dataReader("tb2_PKSEQ") & ";"

                    db.ExecuteSql(strsql)


                    'UPDATE GETUC03
                    strsql = "UPDATE GETUC03 SET "
                    strsql &= " G0C240 =  " & 0
                    strsql &= ",G0C244 =  " & Val_G0C244_1
                    strsql &= ",G0C245 =  " & Val_G0C244
                    ' Inline balance for the G0C248 group. G0C250 is fixed at 0 as an input and
                    ' written as the result, and G0C251 receives 0.
                    strsql &= ",G0C250 =  " & Val_G0C248 - Val_G0C249 - Val_G0C250 - Val_G0C252
                    strsql &= ",G0C251 =  " & Val_G0C250
                    strsql &= ",G0C255 =  " & Val_G0C255_1
                    strsql &= ",G0C256 =  " & 0
                    strsql &= ",G0C258 =  " & 0
                    strsql &= ",G0C259 =  " & 0
                    strsql &= ",G0C260 =  " & 0
                    strsql &= ",G0C261 =  " & 0
                    strsql &= ",G0C262 =  " & 0
                    strsql &= ",G0C263 =  " & 0
                    strsql &= ",G0C264 =  " & 0
                    strsql &= ",G0C265 =  " & 0
                    strsql &= ",G0C266 =  " & 0
                    strsql &= ",G0C267 =  " & 0
                    strsql &= ",G0C268 =  " & 0
                    strsql &= ",G0C269 =  " & 0
                    strsql &= ",G0C273 =  " & Val_G0C273_1
                    strsql &= ",G0C274 =  " & 0
                    strsql &= ",G0C277 =  " & Val_G0C277
                    strsql &= ",G0C278 =  " & Val_G0C278
                    ' Example: G0C277 = 45, G0C278 = 30 and G0C281 = 5 give G0C279 = 10. The three
                    ' inputs are written back unchanged.
                    strsql &= ",G0C279 =  " & Val_G0C277 - Val_G0C278 - Val_G0C281
                    strsql &= ",G0C280 =  " & 0
                    strsql &= ",G0C281 =  " & Val_G0C281
                    strsql &= ",G0C285 =  " & Val_G0C285_1
                    strsql &= ",G0C286 =  " & 0
                    ' Totals for GETUC03. G0C291 always equals G0C289 - G0C290 - G0C293. The
                    ' groups starting at G0C248 and G0C277 are left out of these totals.
                    strsql &= ",G0C288 =  " & Val_G0C241 + Val_G0C253 + Val_G0C270 + Val_G0C282
                    ' Three columns again, because the G0C253 group has no second term.
                    strsql &= ",G0C289 =  " & Val_G0C242 + Val_G0C271 + Val_G0C283
                    strsql &= ",G0C290 =  " & Val_G0C243 + Val_G0C254 + Val_G0C272 + Val_G0C284
                    strsql &= ",G0C291 =  " & Val_G0C244_1 + Val_G0C255_1 + Val_G0C273_1 + Val_G0C285_1
                    strsql &= ",G0C292 =  " & 0
                    strsql &= ",G0C293 =  " & Val_G0C246 + Val_G0C257 + Val_G0C275 + Val_G0C287
                    strsql += " where PKSEQ = " & dataReader("tb3_PKSEQ") & ";"

                    db.ExecuteSql(strsql)


                    'UPDATE GETUC04
                    strsql = "UPDATE GETUC04 SET "
                    strsql &= " G0C294 =  " & 0
                    strsql &= ",G0C298 =  " & Val_G0C298_1
                    strsql &= ",G0C299 =  " & Val_G0C299
                    ' Example: G0C302 = 70, G0C303 = 20 and G0C306 = 10 give G0C304 = 40. G0C305
                    ' is fixed at 0 as an input and written as 0 just after.
                    strsql &= ",G0C304 =  " & Val_G0C302 - Val_G0C303 - Val_G0C305 - Val_G0C306
                    strsql &= ",G0C305 =  " & Val_G0C305
                    strsql &= ",G0C309 =  " & Val_G0C309_1
                    strsql &= ",G0C310 =  " & 0
                    strsql &= ",G0C312 =  " & 0
                    strsql &= ",G0C313 =  " & 0
                    strsql &= ",G0C314 =  " & 0
                    strsql &= ",G0C315 =  " & 0
                    strsql &= ",G0C316 =  " & 0
                    strsql &= ",G0C317 =  " & 0
                    strsql &= ",G0C318 =  " & 0
                    strsql &= ",G0C319 =  " & 0
                    strsql &= ",G0C320 =  " & 0
                    strsql &= ",G0C321 =  " & 0
                    strsql &= ",G0C322 =  " & 0
                    strsql &= ",G0C323 =  " & 0
                    strsql &= ",G0C327 =  " & Val_G0C327_1
                    strsql &= ",G0C328 =  " & 0
                    strsql &= ",G0C331 =  " & Val_G0C331
                    strsql &= ",G0C332 =  " & Val_G0C332
                    ' Only G0C333 is derived in this group. For example, G0C331 = 60, G0C332 = 25
                    ' and G0C335 = 15 give 20.
                    strsql &= ",G0C333 =  " & Val_G0C331 - Val_G0C332 - Val_G0C335
                    strsql &= ",G0C334 =  " & 0
                    strsql &= ",G0C335 =  " & Val_G0C335
                    strsql &= ",G0C339 =  " & Val_G0C339_1
                    strsql &= ",G0C340 =  " & 0
                    ' Totals for GETUC04. G0C345 always equals G0C343 - G0C344 - G0C347. The
                    ' groups starting at G0C302 and G0C331 are left out of these totals.
                    strsql &= ",G0C342 =  " & Val_G0C295 + Val_G0C307 + Val_G0C324 + Val_G0C336
                    ' Three columns, because the G0C307 group has no second term. G0C342 and
                    ' G0C344 each sum four.
                    strsql &= ",G0C343 =  " & Val_G0C296 + Val_G0C325 + Val_G0C337
                    strsql &= ",G0C344 =  " & Val_G0C297 + Val_G0C308 + Val_G0C326 + Val_G0C338
                    strsql &= ",G0C345 =  " & Val_G0C298_1 + Val_G0C309_1 + Val_G0C327_1 + Val_G0C339_1
                    strsql &= ",G0C346 =  " & 0
                    strsql &= ",G0C347 =  " & Val_G0C300 + Val_G0C311 + Val_G0C329 + Val_G0C341
                    strsql += " where PKSEQ = " & dataReader("tb4_PKSEQ") & ";"

                    db.ExecuteSql(strsql)


                    'UPDATE GETUC05
                    strsql = "UPDATE GETUC05 SET "
                    ' These four balances are the same values summed into GETUC0's G0C022 for this
                    ' row. After both updates, GETUC05 and GETUC0 agree on them.
                    strsql &= " G0C513 =  " & Val_G0C514_1
                    strsql &= ",G0C518 =  " & Val_G0C517_1
                    strsql &= ",G0C523 =  " & Val_G0C522_1
                    strsql &= ",G0C528 =  " & Val_G0C527_1
                    strsql &= ",G0C533 =  " & Val_G0C533_1
                    ' Computed inline with no *_1 variable, so no total uses it. For example, 536
                    ' = 40, 537 = 25 and 539 = 5 give 10.
                    strsql &= ",G0C538 =  " & Val_G0C536 - Val_G0C537 - Val_G0C539
                    strsql &= ",G0C542 =  " & Val_G0C542_1
                    strsql &= ",G0C547 =  " & Val_G0C547_1
                    strsql &= ",G0C628 =  " & Val_G0C628
                    strsql &= ",G0C629 =  " & Val_G0C629
                    ' Example: G0C628 = 30, G0C629 = 12 and G0C631 = 3 give G0C630 = 15.
                    strsql &= ",G0C630 =  " & Val_G0C628 - Val_G0C629 - Val_G0C631
                    strsql &= ",G0C631 =  " & Val_G0C631
                    strsql &= ",G0C552 =  " & Val_G0C552_1
                    ' Totals for GETUC05. G0C557 always equals G0C555 - G0C556 - G0C558. G0C538
                    ' and G0C630 are written above but are not part of these totals.
                    strsql &= ",G0C554 =  " & Val_G0C530 + Val_G0C540 + Val_G0C544 + Val_G0C549
                    ' Three columns, because the G0C540 group has no second term. G0C554 and
                    ' G0C556 each sum four.
                    strsql &= ",G0C555 =  " & Val_G0C531 + Val_G0C545 + Val_G0C550
                    strsql &= ",G0C556 =  " & Val_G0C532 + Val_G0C541 + Val_G0C546 + Val_G0C551
                    strsql &= ",G0C557 =  " & Val_G0C533_1 + Val_G0C542_1 + Val_G0C547_1 + Val_G0C552_1
                    strsql &= ",G0C558 =  " & Val_G0C534 + Val_G0C543 + Val_G0C548 + Val_G0C553
                    strsql += " where PKSEQ = " & dataReader("tb5_PKSEQ") & ";"

                    ' The last of the five UPDATEs for this joined row. After it, the loop reads
                    ' the next row, or the loop ends when none is left.
                    db.ExecuteSql(strsql)

                End While

            End If

            ' Also reached when no row matches, so True does not mean that anything was updated.
            GC0更41 = True

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as
            ' InnerException. Rows updated before the failure keep their new values.
            Throw New Exception("GC0更41 " & ex.Message, ex)
        Finally
            ' Finally runs after both the normal path and the rethrow in Catch, so the reader is
            ' disposed even when an UPDATE fails partway through the loop.
            If dataReader IsNot Nothing Then dataReader.Dispose()
        End Try

    End Function

#End Region


End Class
