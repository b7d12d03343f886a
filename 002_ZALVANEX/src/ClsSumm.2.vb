' Rolls one month's GETUA0 rows for a prefecture code up into a single total row. The row is keyed
' by the year, month, prefecture number, insurer number and div held in shared g-prefixed state.
' GA0集0 first makes sure the target row exists, inserting an all-zero row when a lookup finds
' none. It then sums selected columns over the contributing insurer rows and writes those sums
' back with one UPDATE. Some columns are not summed: a few are reset to zero and a few are copied
' from the previous month's rows through cm.Refer2. The insert must run before the update, because
' the update only changes a row that already exists.
Imports System.Data.Odbc
Partial Public Class ClsSumm
    ' 集計
    Public Function GA0集0() As Boolean
        ' Set to True only just before the single return. Any failure leaves through the Catch as
        ' an exception, so callers never get False from this function.
        Dim Rtn As Boolean = False
        ' One reader variable serves both queries. It is disposed between them and again in
        ' Finally, so neither reader stays open.
        Dim rsTable As OdbcDataReader = Nothing
        ' Builds the check key from fixed-width pieces: a four-digit year, a six-digit year and
        ' month, the prefecture padded to two digits, the insurer to three and div to two. For
        ' prefecture 13, insurer 0 and div 1 the key ends in "13" & "000" & "01". The result goes
        ' into the shared gchkkey and is written only by the insert below.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' Picks out the single target row by year, month, prefecture and insurer number; div is
        ' not part of it. The dates go in through their default string conversion, not the formats
        ' used for the key, so a match depends on that conversion agreeing with the stored nendo
        ' and tuki values.
        Dim ﾄｳｹｲｼﾞｮｳｹﾝ1 As String = " where tb1.nendo = '" & gﾈﾝﾄﾞ & "' and tb1.tuki =  '" & gﾈﾝｹﾞﾂ & "' and tb1.tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ﾄｳｹｲｼﾞｮｳｹﾝ1 = ﾄｳｹｲｼﾞｮｳｹﾝ1 & " and tb1.hcd = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString

        Dim srchsql As String
        Dim ichisum As String
        Dim ichiselect As String
        Dim ichiupdate As String

        ' Checks whether the target row exists. Only whether rows come back is used; the tcd value
        ' itself is never read.
        srchsql = "select tcd from GETUA0 as tb1"
        srchsql += ﾄｳｹｲｼﾞｮｳｹﾝ1

        ' Seed row: every numeric column starts at 0, the ten msg/moji text columns start as empty
        ' strings, sel starts at 0 and both timestamps take the database's now(). The VALUES list
        ' is positional, so any column added or removed here needs a matching value at the same
        ' position below.
        ichisum = "insert into GETUA0 ("
        ichisum += " nendo"
        ichisum += ",tuki"
        ichisum += ",tcd"
        ichisum += ",hcd"
        ichisum += ",div"
        ichisum += ",chkkey"
        ichisum += ",g0a005"
        ichisum += ",g0a006"
        ichisum += ",g0a007"
        ichisum += ",g0a008"
        ichisum += ",g0a013"
        ichisum += ",g0a014"
        ichisum += ",g0a015"
        ichisum += ",g0a016"
        ichisum += ",g0a017"
        ichisum += ",g0a018"
        ichisum += ",g0a019"
        ichisum += ",g0a020"
        ichisum += ",g0a025"
        ichisum += ",g0a026"
        ichisum += ",g0a027"
        ichisum += ",g0a028"
        ichisum += ",g0a033"
        ichisum += ",g0a034"
        ichisum += ",g0a035"
        ichisum += ",g0a036"
        ichisum += ",g0a037"
        ichisum += ",g0a038"
        ichisum += ",g0a039"
        ichisum += ",g0a040"
        ichisum += ",g0a041"
        ichisum += ",g0a042"
        ichisum += ",g0a043"
        ichisum += ",g0a044"
        ichisum += ",g0a045"
        ichisum += ",g0a046"
        ichisum += ",g0a047"
        ichisum += ",g0a048"
        ichisum += ",g0a049"
        ichisum += ",g0a050"
        ichisum += ",g0a051"
        ichisum += ",g0a052"
        ichisum += ",g0a053"
        ichisum += ",g0a054"
        ichisum += ",g0a055"
        ichisum += ",g0a056"
        ichisum += ",g0a057"
        ichisum += ",g0a058"
        ichisum += ",g0a061"
        ichisum += ",g0a062"
        ichisum += ",g0a063"
        ichisum += ",g0a064"
        ichisum += ",g0a069"
        ichisum += ",g0a085"
        ichisum += ",g0a086"
        ichisum += ",g0a087"
        ichisum += ",g0a088"
        ichisum += ",g0a089"
        ichisum += ",g0a090"
        ichisum += ",g0a091"
        ichisum += ",g0a092"
        ichisum += ",g0a093"
        ichisum += ",g0a094"
        ichisum += ",g0a095"
        ichisum += ",g0a096"
        ichisum += ",g0a097"
        ichisum += ",g0a098"
        ichisum += ",g0a099"
        ichisum += ",g0a100"
        ichisum += ",g0a101"
        ichisum += ",g0a102"
        ichisum += ",g0a110"
        ichisum += ",g0a111"
        ichisum += ",g0a112"
        ichisum += ",g0a113"
        ichisum += ",g0a120"
        ichisum += ",g0a121"
        ichisum += ",g0a122"
        ichisum += ",g0a123"
        ichisum += ",g0a124"
        ichisum += ",g0a125"
        ichisum += ",g0a126"
        ichisum += ",g0a127"
        ichisum += ",g0a128"
        ichisum += ",g0a129"
        ichisum += ",g0a130"
        ichisum += ",g0a131"
        ichisum += ",g0a132"
        ichisum += ",g0a147"
        ichisum += ",g0a148"
        ichisum += ",g0a149"
        ichisum += ",g0a150"
        ichisum += ",g0a151"
        ichisum += ",g0a152"
        ichisum += ",g0a153"
        ichisum += ",g0a170"
        ichisum += ",g0a171"
        ichisum += ",g0a172"
        ichisum += ",g0a174"
        ichisum += ",g0a176"
        ichisum += ",g0a178"
        ichisum += ",g0a179"
        ichisum += ",g0a180"
        ichisum += ",g0a181"
        ichisum += ",g0a182"
        ichisum += ",g0a183"
        ichisum += ",g0a184"
        ichisum += ",msg101"
        ichisum += ",msg102"
        ichisum += ",msg103"
        ichisum += ",msg201"
        ichisum += ",msg202"
        ichisum += ",msg203"
        ichisum += ",moji01"
        ichisum += ",moji02"
        ichisum += ",moji03"
        ichisum += ",moji04"
        ichisum += ",sel"
        ichisum += ",cdate"
        ichisum += ",fdate"
        ichisum += ")"
        ichisum += " VALUES("
        ichisum += " '" & gﾈﾝﾄﾞ & "'"
        ichisum += ",'" & gﾈﾝｹﾞﾂ & "'"
        ichisum += "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ichisum += "," & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ichisum += "," & gdiv.ToString
        ' The check key is stored only when the row is first created. Later runs update the row
        ' without touching chkkey.
        ichisum += ",'" & gchkkey & "'"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ichisum += ",0"
        ' Empty strings for msg101 to msg203 and moji01 to moji04, in the same order as the column
        ' list.
        ichisum += ",''"
        ichisum += ",''"
        ichisum += ",''"
        ichisum += ",''"
        ichisum += ",''"
        ichisum += ",''"
        ichisum += ",''"
        ichisum += ",''"
        ichisum += ",''"
        ichisum += ",''"
        ' sel starts at 0, and cdate and fdate both record the server time of the insert.
        ichisum += ",0"
        ichisum += ", now()"
        ichisum += ", now()"
        ichisum += ");"

        ' Source filter for the sums, kept separate from the target filter. It matches the same
        ' year, month and prefecture, with an insurer range chosen by the target's insurer number.
        Dim ichiwhere As String
        ichiwhere = " where tb1.nendo = '" & gﾈﾝﾄﾞ & "' and tb1.tuki =  '" & gﾈﾝｹﾞﾂ & "' and tb1.tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Each range leaves out insurer numbers 0, 888 and 999, so total rows never feed their own
        ' sums. Target 0 sums insurers 1 to 887, target 888 sums 300 to 887 and target 999 sums 1
        ' to 299. Any other target number adds no range, so every insurer of the prefecture is
        ' summed, the target's own row included.
        Select Case gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            Case 0
                ichiwhere = ichiwhere & " and tb1.hcd between 1   and 887 "
            Case 888
                ichiwhere = ichiwhere & " and tb1.hcd between 300 and 887 "
            Case 999
                ichiwhere = ichiwhere & " and tb1.hcd between 1   and 299 "
        End Select
        ' Counts only insurers whose 報告マスタ entry for the same tcd and hcd has g_add equal to 1. If
        ' an insurer has no entry there, the comparison is null and its row is left out.
        ichiwhere = ichiwhere & " and ((select g_add from 報告マスタ where  tcd = tb1.tcd and hcd = tb1.hcd) = 1)"
        ' Year, month and prefecture are fixed by the filter, so grouping yields at most one row.
        ' If no source row qualifies, the query returns no rows and the update is skipped.
        ichiwhere = ichiwhere & " group by nendo, tuki, tcd;"

        ' Sums only some of the seeded columns. G0A061 to G0A064, G0A069, G0A102, G0A147 to G0A150
        ' and G0A181 to G0A183 are not read here because the update fills them another way.
        ichiselect = "select "
        ichiselect += " sum(G0A005) as tb1_G0A005"
        ichiselect += ",sum(G0A006) as tb1_G0A006"
        ichiselect += ",sum(G0A007) as tb1_G0A007"
        ichiselect += ",sum(G0A008) as tb1_G0A008"
        ichiselect += ",sum(G0A013) as tb1_G0A013"
        ichiselect += ",sum(G0A014) as tb1_G0A014"
        ichiselect += ",sum(G0A015) as tb1_G0A015"
        ichiselect += ",sum(G0A016) as tb1_G0A016"
        ichiselect += ",sum(G0A017) as tb1_G0A017"
        ichiselect += ",sum(G0A018) as tb1_G0A018"
        ichiselect += ",sum(G0A019) as tb1_G0A019"
        ichiselect += ",sum(G0A020) as tb1_G0A020"
        ichiselect += ",sum(G0A025) as tb1_G0A025"
        ichiselect += ",sum(G0A026) as tb1_G0A026"
        ichiselect += ",sum(G0A027) as tb1_G0A027"
        ichiselect += ",sum(G0A028) as tb1_G0A028"
        ichiselect += ",sum(G0A033) as tb1_G0A033"
        ichiselect += ",sum(G0A034) as tb1_G0A034"
        ichiselect += ",sum(G0A035) as tb1_G0A035"
        ichiselect += ",sum(G0A036) as tb1_G0A036"
        ichiselect += ",sum(G0A037) as tb1_G0A037"
        ichiselect += ",sum(G0A038) as tb1_G0A038"
        ichiselect += ",sum(G0A039) as tb1_G0A039"
        ichiselect += ",sum(G0A040) as tb1_G0A040"
        ichiselect += ",sum(G0A041) as tb1_G0A041"
        ichiselect += ",sum(G0A042) as tb1_G0A042"
        ichiselect += ",sum(G0A043) as tb1_G0A043"
        ichiselect += ",sum(G0A044) as tb1_G0A044"
        ichiselect += ",sum(G0A045) as tb1_G0A045"
        ichiselect += ",sum(G0A046) as tb1_G0A046"
        ichiselect += ",sum(G0A047) as tb1_G0A047"
        ichiselect += ",sum(G0A048) as tb1_G0A048"
        ichiselect += ",sum(G0A049) as tb1_G0A049"
        ichiselect += ",sum(G0A050) as tb1_G0A050"
        ichiselect += ",sum(G0A051) as tb1_G0A051"
        ichiselect += ",sum(G0A052) as tb1_G0A052"
        ichiselect += ",sum(G0A053) as tb1_G0A053"
        ichiselect += ",sum(G0A054) as tb1_G0A054"
        ichiselect += ",sum(G0A055) as tb1_G0A055"
        ichiselect += ",sum(G0A056) as tb1_G0A056"
        ichiselect += ",sum(G0A057) as tb1_G0A057"
        ichiselect += ",sum(G0A058) as tb1_G0A058"
        ichiselect += ",sum(G0A085) as tb1_G0A085"
        ichiselect += ",sum(G0A086) as tb1_G0A086"
        ichiselect += ",sum(G0A087) as tb1_G0A087"
        ichiselect += ",sum(G0A088) as tb1_G0A088"
        ichiselect += ",sum(G0A089) as tb1_G0A089"
        ichiselect += ",sum(G0A090) as tb1_G0A090"
        ichiselect += ",sum(G0A091) as tb1_G0A091"
        ichiselect += ",sum(G0A092) as tb1_G0A092"
        ichiselect += ",sum(G0A093) as tb1_G0A093"
        ichiselect += ",sum(G0A094) as tb1_G0A094"
        ichiselect += ",sum(G0A095) as tb1_G0A095"
        ichiselect += ",sum(G0A096) as tb1_G0A096"
        ichiselect += ",sum(G0A097) as tb1_G0A097"
        ichiselect += ",sum(G0A098) as tb1_G0A098"
        ichiselect += ",sum(G0A099) as tb1_G0A099"
        ichiselect += ",sum(G0A100) as tb1_G0A100"
        ichiselect += ",sum(G0A101) as tb1_G0A101"
        ichiselect += ",sum(G0A110) as tb1_G0A110"
        ichiselect += ",sum(G0A111) as tb1_G0A111"
        ichiselect += ",sum(G0A112) as tb1_G0A112"
        ichiselect += ",sum(G0A113) as tb1_G0A113"
        ichiselect += ",sum(G0A120) as tb1_G0A120"
        ichiselect += ",sum(G0A121) as tb1_G0A121"
        ichiselect += ",sum(G0A122) as tb1_G0A122"
        ichiselect += ",sum(G0A123) as tb1_G0A123"
        ichiselect += ",sum(G0A124) as tb1_G0A124"
        ichiselect += ",sum(G0A125) as tb1_G0A125"
        ichiselect += ",sum(G0A126) as tb1_G0A126"
        ichiselect += ",sum(G0A127) as tb1_G0A127"
        ichiselect += ",sum(G0A128) as tb1_G0A128"
        ichiselect += ",sum(G0A129) as tb1_G0A129"
        ichiselect += ",sum(G0A130) as tb1_G0A130"
        ichiselect += ",sum(G0A131) as tb1_G0A131"
        ichiselect += ",sum(G0A132) as tb1_G0A132"
        ichiselect += ",sum(G0A151) as tb1_G0A151"
        ichiselect += ",sum(G0A152) as tb1_G0A152"
        ichiselect += ",sum(G0A153) as tb1_G0A153"
        ichiselect += ",sum(G0A170) as tb1_G0A170"
        ichiselect += ",sum(G0A171) as tb1_G0A171"
        ichiselect += ",sum(G0A172) as tb1_G0A172"
        ichiselect += ",sum(G0A174) as tb1_G0A174"
        ichiselect += ",sum(G0A176) as tb1_G0A176"
        ichiselect += ",sum(G0A178) as tb1_G0A178"
        ichiselect += ",sum(G0A179) as tb1_G0A179"
        ichiselect += ",sum(G0A180) as tb1_G0A180"
        ichiselect += ",sum(G0A184) as tb1_G0A184"

        ' The tb1_ aliases let the update below read each sum by name.
        ichiselect += " from GETUA0 as tb1"
        ichiselect += ichiwhere

        Try
            ' Inserts the zero row only when the lookup finds nothing. Repeated runs therefore
            ' reuse the same row and keep its cdate and chkkey.
            rsTable = db.ExecuteSql2(srchsql, -1)
            If Not rsTable.HasRows Then
                db.ExecuteSql(ichisum, -1)
            End If
            ' Releases the lookup reader before the variable is reassigned, since Finally only
            ' reaches whichever reader is held last.
            rsTable.Dispose()

            rsTable = db.ExecuteSql2(ichiselect, -1)
            ' Only the first row is read; the grouping allows no more than one.
            If rsTable.HasRows Then
                rsTable.Read()

                ' Condition for the previous month's row of the same prefecture and insurer.
                ' DateAdd moves the year-month back one month and rolls the year back when the
                ' month is the first. There is no nendo term, so the match uses month, prefecture
                ' and insurer only.
                Dim ﾎｹﾝﾋ_zenngetu As String = "TUKI ='" & DateAdd("m", -1, gﾈﾝｹﾞﾂ) & "'" & " And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' The same previous-month condition, but fixed to insurer 0 whatever the target's
                ' insurer number is.
                Dim ﾊｺｸﾏｽﾀ_zenngetu As String = "TUKI ='" & DateAdd("m", -1, gﾈﾝｹﾞﾂ) & "'" & " And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = 0"

                ' Each sum is concatenated into the SQL text as the reader returns it, and column
                ' names match the select aliases one for one.
                ichiupdate = "update GETUA0 set "
                ichiupdate = ichiupdate & " G0A005 = " & rsTable("tb1_G0A005")
                ichiupdate = ichiupdate & ",G0A006 = " & rsTable("tb1_G0A006")
                ichiupdate = ichiupdate & ",G0A007 = " & rsTable("tb1_G0A007")
                ichiupdate = ichiupdate & ",G0A008 = " & rsTable("tb1_G0A008")
                ichiupdate = ichiupdate & ",G0A013 = " & rsTable("tb1_G0A013")
                ichiupdate = ichiupdate & ",G0A014 = " & rsTable("tb1_G0A014")
                ichiupdate = ichiupdate & ",G0A015 = " & rsTable("tb1_G0A015")
                ichiupdate = ichiupdate & ",G0A016 = " & rsTable("tb1_G0A016")
                ichiupdate = ichiupdate & ",G0A017 = " & rsTable("tb1_G0A017")
                ichiupdate = ichiupdate & ",G0A018 = " & rsTable("tb1_G0A018")
                ichiupdate = ichiupdate & ",G0A019 = " & rsTable("tb1_G0A019")
                ichiupdate = ichiupdate & ",G0A020 = " & rsTable("tb1_G0A020")
                ichiupdate = ichiupdate & ",G0A025 = " & rsTable("tb1_G0A025")
                ichiupdate = ichiupdate & ",G0A026 = " & rsTable("tb1_G0A026")
                ichiupdate = ichiupdate & ",G0A027 = " & rsTable("tb1_G0A027")
                ichiupdate = ichiupdate & ",G0A028 = " & rsTable("tb1_G0A028")
                ichiupdate = ichiupdate & ",G0A033 = " & rsTable("tb1_G0A033")
                ichiupdate = ichiupdate & ",G0A034 = " & rsTable("tb1_G0A034")
                ichiupdate = ichiupdate & ",G0A035 = " & rsTable("tb1_G0A035")
                ichiupdate = ichiupdate & ",G0A036 = " & rsTable("tb1_G0A036")
                ichiupdate = ichiupdate & ",G0A037 = " & rsTable("tb1_G0A037")
                ichiupdate = ichiupdate & ",G0A038 = " & rsTable("tb1_G0A038")
                ichiupdate = ichiupdate & ",G0A039 = " & rsTable("tb1_G0A039")
                ichiupdate = ichiupdate & ",G0A040 = " & rsTable("tb1_G0A040")
                ichiupdate = ichiupdate & ",G0A041 = " & rsTable("tb1_G0A041")
                ichiupdate = ichiupdate & ",G0A042 = " & rsTable("tb1_G0A042")
                ichiupdate = ichiupdate & ",G0A043 = " & rsTable("tb1_G0A043")
                ichiupdate = ichiupdate & ",G0A044 = " & rsTable("tb1_G0A044")
                ichiupdate = ichiupdate & ",G0A045 = " & rsTable("tb1_G0A045")
                ichiupdate = ichiupdate & ",G0A046 = " & rsTable("tb1_G0A046")
                ichiupdate = ichiupdate & ",G0A047 = " & rsTable("tb1_G0A047")
                ichiupdate = ichiupdate & ",G0A048 = " & rsTable("tb1_G0A048")
                ichiupdate = ichiupdate & ",G0A049 = " & rsTable("tb1_G0A049")
                ichiupdate = ichiupdate & ",G0A050 = " & rsTable("tb1_G0A050")
                ichiupdate = ichiupdate & ",G0A051 = " & rsTable("tb1_G0A051")
                ichiupdate = ichiupdate & ",G0A052 = " & rsTable("tb1_G0A052")
                ichiupdate = ichiupdate & ",G0A053 = " & rsTable("tb1_G0A053")
                ichiupdate = ichiupdate & ",G0A054 = " & rsTable("tb1_G0A054")
                ichiupdate = ichiupdate & ",G0A055 = " & rsTable("tb1_G0A055")
                ichiupdate = ichiupdate & ",G0A056 = " & rsTable("tb1_G0A056")
                ichiupdate = ichiupdate & ",G0A057 = " & rsTable("tb1_G0A057")
                ichiupdate = ichiupdate & ",G0A058 = " & rsTable("tb1_G0A058")
                ' These five columns are reset to 0 on every run rather than summed.
                ichiupdate = ichiupdate & ",G0A061 = 0"
                ichiupdate = ichiupdate & ",G0A062 = 0"
                ichiupdate = ichiupdate & ",G0A063 = 0"
                ichiupdate = ichiupdate & ",G0A064 = 0"
                ichiupdate = ichiupdate & ",G0A069 = 0"
                ichiupdate = ichiupdate & ",G0A085 = " & rsTable("tb1_G0A085")
                ichiupdate = ichiupdate & ",G0A086 = " & rsTable("tb1_G0A086")
                ichiupdate = ichiupdate & ",G0A087 = " & rsTable("tb1_G0A087")
                ichiupdate = ichiupdate & ",G0A088 = " & rsTable("tb1_G0A088")
                ichiupdate = ichiupdate & ",G0A089 = " & rsTable("tb1_G0A089")
                ichiupdate = ichiupdate & ",G0A090 = " & rsTable("tb1_G0A090")
                ichiupdate = ichiupdate & ",G0A091 = " & rsTable("tb1_G0A091")
                ichiupdate = ichiupdate & ",G0A092 = " & rsTable("tb1_G0A092")
                ichiupdate = ichiupdate & ",G0A093 = " & rsTable("tb1_G0A093")
                ichiupdate = ichiupdate & ",G0A094 = " & rsTable("tb1_G0A094")
                ichiupdate = ichiupdate & ",G0A095 = " & rsTable("tb1_G0A095")
                ichiupdate = ichiupdate & ",G0A096 = " & rsTable("tb1_G0A096")
                ichiupdate = ichiupdate & ",G0A097 = " & rsTable("tb1_G0A097")
                ichiupdate = ichiupdate & ",G0A098 = " & rsTable("tb1_G0A098")
                ichiupdate = ichiupdate & ",G0A099 = " & rsTable("tb1_G0A099")
                ichiupdate = ichiupdate & ",G0A100 = " & rsTable("tb1_G0A100")
                ichiupdate = ichiupdate & ",G0A101 = " & rsTable("tb1_G0A101")
                ' G0A102 is also reset to 0 instead of being summed.
                ichiupdate = ichiupdate & ",G0A102 = 0"
                ichiupdate = ichiupdate & ",G0A110 = " & rsTable("tb1_G0A110")
                ichiupdate = ichiupdate & ",G0A111 = " & rsTable("tb1_G0A111")
                ichiupdate = ichiupdate & ",G0A112 = " & rsTable("tb1_G0A112")
                ichiupdate = ichiupdate & ",G0A113 = " & rsTable("tb1_G0A113")
                ichiupdate = ichiupdate & ",G0A120 = " & rsTable("tb1_G0A120")
                ichiupdate = ichiupdate & ",G0A121 = " & rsTable("tb1_G0A121")
                ichiupdate = ichiupdate & ",G0A122 = " & rsTable("tb1_G0A122")
                ichiupdate = ichiupdate & ",G0A123 = " & rsTable("tb1_G0A123")
                ichiupdate = ichiupdate & ",G0A124 = " & rsTable("tb1_G0A124")
                ichiupdate = ichiupdate & ",G0A125 = " & rsTable("tb1_G0A125")
                ichiupdate = ichiupdate & ",G0A126 = " & rsTable("tb1_G0A126")
                ichiupdate = ichiupdate & ",G0A127 = " & rsTable("tb1_G0A127")
                ichiupdate = ichiupdate & ",G0A128 = " & rsTable("tb1_G0A128")
                ichiupdate = ichiupdate & ",G0A129 = " & rsTable("tb1_G0A129")
                ichiupdate = ichiupdate & ",G0A130 = " & rsTable("tb1_G0A130")
                ichiupdate = ichiupdate & ",G0A131 = " & rsTable("tb1_G0A131")
                ichiupdate = ichiupdate & ",G0A132 = " & rsTable("tb1_G0A132")
                ' G0A147 to G0A149 are reset to 0. G0A150 below is carried over from the previous
                ' month's row for the same insurer number.
                ichiupdate = ichiupdate & ",G0A147 = 0"
                ichiupdate = ichiupdate & ",G0A148 = 0"
                ichiupdate = ichiupdate & ",G0A149 = 0"
                ' cm.Refer2 receives the table, the column, the previous-month condition and an
                ' empty last argument. Its result is concatenated directly into the SQL text.
                ichiupdate = ichiupdate & ",G0A150 = " & cm.Refer2("GETUA0", "G0A150", ﾎｹﾝﾋ_zenngetu, "")
                ichiupdate = ichiupdate & ",G0A151 = " & rsTable("tb1_G0A151")
                ichiupdate = ichiupdate & ",G0A152 = " & rsTable("tb1_G0A152")
                ichiupdate = ichiupdate & ",G0A153 = " & rsTable("tb1_G0A153")
                ichiupdate = ichiupdate & ",G0A170 = " & rsTable("tb1_G0A170")
                ichiupdate = ichiupdate & ",G0A171 = " & rsTable("tb1_G0A171")
                ichiupdate = ichiupdate & ",G0A172 = " & rsTable("tb1_G0A172")
                ichiupdate = ichiupdate & ",G0A174 = " & rsTable("tb1_G0A174")

                ichiupdate = ichiupdate & ",G0A176 = " & rsTable("tb1_G0A176")
                ichiupdate = ichiupdate & ",G0A178 = " & rsTable("tb1_G0A178")
                ichiupdate = ichiupdate & ",G0A179 = " & rsTable("tb1_G0A179")
                ichiupdate = ichiupdate & ",G0A180 = " & rsTable("tb1_G0A180")
                ' G0A181 to G0A183 come from the prefecture's insurer-0 row for the previous
                ' month. Every target, including 888 and 999, therefore copies the insurer-0
                ' values.
                ichiupdate = ichiupdate & ",G0A181 = " & cm.Refer2("GETUA0", "G0A181", ﾊｺｸﾏｽﾀ_zenngetu, "")
                ichiupdate = ichiupdate & ",G0A182 = " & cm.Refer2("GETUA0", "G0A182", ﾊｺｸﾏｽﾀ_zenngetu, "")
                ichiupdate = ichiupdate & ",G0A183 = " & cm.Refer2("GETUA0", "G0A183", ﾊｺｸﾏｽﾀ_zenngetu, "")
                ichiupdate = ichiupdate & ",G0A184 = " & rsTable("tb1_G0A184")

                ' Reuses the target filter with the tb1. prefixes removed, because the update
                ' names GETUA0 without that alias. The statement therefore changes the same rows
                ' the lookup checked, whatever their div.
                ichiupdate = ichiupdate & ﾄｳｹｲｼﾞｮｳｹﾝ1.Replace("tb1.", "")
                db.ExecuteSql(ichiupdate, -1)
            End If

            ' Reached both after an update and when no source row qualified. In the second case
            ' the target keeps its earlier values or its seeded zeros.
            Rtn = True

            Return Rtn
        Catch ex As Exception
            ' Any failure while reading or executing is rethrown with the function name as its
            ' message and the original exception as the inner one.
            Throw New Exception("GA0集0", ex)
        Finally
            ' Disposes whichever reader the variable holds last, including after an exception.
            If rsTable IsNot Nothing Then
                rsTable.Dispose()
            End If
        End Try
    End Function

End Class
