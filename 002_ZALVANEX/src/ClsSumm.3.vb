' Rebuilds one summary row of GETUB0 by adding up other rows of the same table. GB0集0 first makes
' sure a row exists for the year, month, tcd and hcd held in the shared g-prefixed values,
' inserting a zero-filled row when the check finds none. It then sums the G0B columns and GYB3_1
' to GYB6_2 over an hcd range chosen by the current hcd, counting only rows whose 報告マスタ entry has
' g_add = 1, and overwrites the target row with those totals. The caller must set the shared
' values first; the method fills gchkkey itself and either returns True or throws an exception
' wrapping the cause.
Imports System.Data.Odbc

Partial Public Class ClsSumm


    ''' <summary>
    ''' The steps run in a fixed order: existence check, optional insert, summation query, then
    ''' update. The insert has to come first because the update only changes a row that already
    ''' exists and would otherwise affect nothing. The inputs are gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gdiv, none of which are declared here. Every path that returns normally
    ''' returns True, because the Catch block always throws, so False never reaches a caller.
    ''' </summary>
    Public Function GB0集0() As Boolean

        ' Starts as Nothing so the Finally block can tell whether a reader was ever obtained, for
        ' example when the first query throws before anything is assigned.
        Dim dr1 As Data.Odbc.OdbcDataReader = Nothing
        ' Stays False until every statement in the Try has succeeded.
        Dim bRet As Boolean = False
        ' Holds the summation SELECT once it is built further down; the existence check and the
        ' insert have their own strings.
        Dim strSQL As String

        ' The key is the plain concatenation of five formatted parts: the "yyyy" form of gﾈﾝﾄﾞ,
        ' the "yyyyMM" form of gﾈﾝｹﾞﾂ, then tcd, hcd and div zero-padded to 2, 3 and 2 digits. For
        ' tcd 7, hcd 0 and div 1 the last three parts are "07", "000" and "01", giving a
        ' 17-character key in total. A value wider than its padding, such as hcd 1234, just adds
        ' digits and lengthens the key. It is assigned before any SQL runs.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' Selects exactly one tcd and hcd pair for the year and month. It serves both the
        ' existence check and, with its tb1. prefixes removed, the update's target. gﾈﾝﾄﾞ and
        ' gﾈﾝｹﾞﾂ are embedded in quotes using their default string conversion, not the formatted
        ' text used for gchkkey, so the stored nendo and tuki text has to match that default form
        ' for the row to be found.
        Dim wh1 As String = " where tb1.nendo = '" & gﾈﾝﾄﾞ & "' and tb1.tuki =  '" & gﾈﾝｹﾞﾂ & "' and tb1.tcd = " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' hcd is appended without quotes, so it is compared as a number; tcd is handled the same
        ' way on the previous line.
        wh1 = wh1 + " and tb1.hcd = " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()

        ' Filled only after the insert text is built. It repeats the year, month and tcd
        ' conditions of wh1 but replaces the exact hcd match with a range chosen from the current
        ' hcd.
        Dim whsql As String

        'データ存在チェック
        Dim chkSQL As String = "select tcd from GETUB0 as tb1"
        ' Only whether any row comes back matters; the tcd value it selects is never read.
        chkSQL = chkSQL + wh1

        '挿入SQL
        Dim insSQL = "insert into GETUB0 ("
        ' The column list is built in groups separated by blank lines, and the VALUES part repeats
        ' the same groups with the same counts. A column added to or removed from one group
        ' therefore needs a value added to or removed from the matching value group, or the column
        ' and value counts stop agreeing.
        insSQL = insSQL & " nendo"
        insSQL = insSQL & ",tuki"
        insSQL = insSQL & ",tcd"
        insSQL = insSQL & ",hcd"
        insSQL = insSQL & ",div"
        insSQL = insSQL & ",chkkey"

        ' g0b001 to g0b049, 49 columns in all, matched by the first block of 49 zeros in VALUES.
        insSQL = insSQL & ",g0b001"
        insSQL = insSQL & ",g0b002"
        insSQL = insSQL & ",g0b003"
        insSQL = insSQL & ",g0b004"
        insSQL = insSQL & ",g0b005"
        insSQL = insSQL & ",g0b006"
        insSQL = insSQL & ",g0b007"
        insSQL = insSQL & ",g0b008"
        insSQL = insSQL & ",g0b009"
        insSQL = insSQL & ",g0b010"
        insSQL = insSQL & ",g0b011"
        insSQL = insSQL & ",g0b012"
        insSQL = insSQL & ",g0b013"
        insSQL = insSQL & ",g0b014"
        insSQL = insSQL & ",g0b015"
        insSQL = insSQL & ",g0b016"
        insSQL = insSQL & ",g0b017"
        insSQL = insSQL & ",g0b018"
        insSQL = insSQL & ",g0b019"
        insSQL = insSQL & ",g0b020"
        insSQL = insSQL & ",g0b021"
        insSQL = insSQL & ",g0b022"
        insSQL = insSQL & ",g0b023"
        insSQL = insSQL & ",g0b024"
        insSQL = insSQL & ",g0b025"
        insSQL = insSQL & ",g0b026"
        insSQL = insSQL & ",g0b027"
        insSQL = insSQL & ",g0b028"
        insSQL = insSQL & ",g0b029"
        insSQL = insSQL & ",g0b030"
        insSQL = insSQL & ",g0b031"
        insSQL = insSQL & ",g0b032"
        insSQL = insSQL & ",g0b033"
        insSQL = insSQL & ",g0b034"
        insSQL = insSQL & ",g0b035"
        insSQL = insSQL & ",g0b036"
        insSQL = insSQL & ",g0b037"
        insSQL = insSQL & ",g0b038"
        insSQL = insSQL & ",g0b039"
        insSQL = insSQL & ",g0b040"
        insSQL = insSQL & ",g0b041"
        insSQL = insSQL & ",g0b042"
        insSQL = insSQL & ",g0b043"
        insSQL = insSQL & ",g0b044"
        insSQL = insSQL & ",g0b045"
        insSQL = insSQL & ",g0b046"
        insSQL = insSQL & ",g0b047"
        insSQL = insSQL & ",g0b048"
        insSQL = insSQL & ",g0b049"

        ' g0b050 is not listed, so the insert leaves that column to the table's default; this
        ' group runs from 051 to 075, 25 columns.
        insSQL = insSQL & ",g0b051"
        insSQL = insSQL & ",g0b052"
        insSQL = insSQL & ",g0b053"
        insSQL = insSQL & ",g0b054"
        insSQL = insSQL & ",g0b055"
        insSQL = insSQL & ",g0b056"
        insSQL = insSQL & ",g0b057"
        insSQL = insSQL & ",g0b058"
        insSQL = insSQL & ",g0b059"
        insSQL = insSQL & ",g0b060"
        insSQL = insSQL & ",g0b061"
        insSQL = insSQL & ",g0b062"
        insSQL = insSQL & ",g0b063"
        insSQL = insSQL & ",g0b064"
        insSQL = insSQL & ",g0b065"
        insSQL = insSQL & ",g0b066"
        insSQL = insSQL & ",g0b067"
        insSQL = insSQL & ",g0b068"
        insSQL = insSQL & ",g0b069"
        insSQL = insSQL & ",g0b070"
        insSQL = insSQL & ",g0b071"
        insSQL = insSQL & ",g0b072"
        insSQL = insSQL & ",g0b073"
        insSQL = insSQL & ",g0b074"
        insSQL = insSQL & ",g0b075"

        ' g0b076 is skipped; this group covers 077 to 148, 72 columns, matched by the block of 72
        ' zeros.
        insSQL = insSQL & ",g0b077"
        insSQL = insSQL & ",g0b078"
        insSQL = insSQL & ",g0b079"
        insSQL = insSQL & ",g0b080"
        insSQL = insSQL & ",g0b081"
        insSQL = insSQL & ",g0b082"
        insSQL = insSQL & ",g0b083"
        insSQL = insSQL & ",g0b084"
        insSQL = insSQL & ",g0b085"
        insSQL = insSQL & ",g0b086"
        insSQL = insSQL & ",g0b087"
        insSQL = insSQL & ",g0b088"
        insSQL = insSQL & ",g0b089"
        insSQL = insSQL & ",g0b090"
        insSQL = insSQL & ",g0b091"
        insSQL = insSQL & ",g0b092"
        insSQL = insSQL & ",g0b093"
        insSQL = insSQL & ",g0b094"
        insSQL = insSQL & ",g0b095"
        insSQL = insSQL & ",g0b096"
        insSQL = insSQL & ",g0b097"
        insSQL = insSQL & ",g0b098"
        insSQL = insSQL & ",g0b099"
        insSQL = insSQL & ",g0b100"
        insSQL = insSQL & ",g0b101"
        insSQL = insSQL & ",g0b102"
        insSQL = insSQL & ",g0b103"
        insSQL = insSQL & ",g0b104"
        insSQL = insSQL & ",g0b105"
        insSQL = insSQL & ",g0b106"
        insSQL = insSQL & ",g0b107"
        insSQL = insSQL & ",g0b108"
        insSQL = insSQL & ",g0b109"
        insSQL = insSQL & ",g0b110"
        insSQL = insSQL & ",g0b111"
        insSQL = insSQL & ",g0b112"
        insSQL = insSQL & ",g0b113"
        insSQL = insSQL & ",g0b114"
        insSQL = insSQL & ",g0b115"
        insSQL = insSQL & ",g0b116"
        insSQL = insSQL & ",g0b117"
        insSQL = insSQL & ",g0b118"
        insSQL = insSQL & ",g0b119"
        insSQL = insSQL & ",g0b120"
        insSQL = insSQL & ",g0b121"
        insSQL = insSQL & ",g0b122"
        insSQL = insSQL & ",g0b123"
        insSQL = insSQL & ",g0b124"
        insSQL = insSQL & ",g0b125"
        insSQL = insSQL & ",g0b126"
        insSQL = insSQL & ",g0b127"
        insSQL = insSQL & ",g0b128"
        insSQL = insSQL & ",g0b129"
        insSQL = insSQL & ",g0b130"
        insSQL = insSQL & ",g0b131"
        insSQL = insSQL & ",g0b132"
        insSQL = insSQL & ",g0b133"
        insSQL = insSQL & ",g0b134"
        insSQL = insSQL & ",g0b135"
        insSQL = insSQL & ",g0b136"
        insSQL = insSQL & ",g0b137"
        insSQL = insSQL & ",g0b138"
        insSQL = insSQL & ",g0b139"
        insSQL = insSQL & ",g0b140"
        insSQL = insSQL & ",g0b141"
        insSQL = insSQL & ",g0b142"
        insSQL = insSQL & ",g0b143"
        insSQL = insSQL & ",g0b144"
        insSQL = insSQL & ",g0b145"
        insSQL = insSQL & ",g0b146"
        insSQL = insSQL & ",g0b147"
        insSQL = insSQL & ",g0b148"

        ' g0b149 and g0b150 are not named; this group is 151 to 163, 13 columns.
        insSQL = insSQL & ",g0b151"
        insSQL = insSQL & ",g0b152"
        insSQL = insSQL & ",g0b153"
        insSQL = insSQL & ",g0b154"
        insSQL = insSQL & ",g0b155"
        insSQL = insSQL & ",g0b156"
        insSQL = insSQL & ",g0b157"
        insSQL = insSQL & ",g0b158"
        insSQL = insSQL & ",g0b159"
        insSQL = insSQL & ",g0b160"
        insSQL = insSQL & ",g0b161"
        insSQL = insSQL & ",g0b162"
        insSQL = insSQL & ",g0b163"

        ' g0b164 to g0b169 are not written by this insert; the group runs from 170 to 182, 13
        ' columns.
        insSQL = insSQL & ",g0b170"
        insSQL = insSQL & ",g0b171"
        insSQL = insSQL & ",g0b172"
        insSQL = insSQL & ",g0b173"
        insSQL = insSQL & ",g0b174"
        insSQL = insSQL & ",g0b175"
        insSQL = insSQL & ",g0b176"
        insSQL = insSQL & ",g0b177"
        insSQL = insSQL & ",g0b178"
        insSQL = insSQL & ",g0b179"
        insSQL = insSQL & ",g0b180"
        insSQL = insSQL & ",g0b181"
        insSQL = insSQL & ",g0b182"

        ' g0b183 is skipped; 184 to 202 makes 19 columns.
        insSQL = insSQL & ",g0b184"
        insSQL = insSQL & ",g0b185"
        insSQL = insSQL & ",g0b186"
        insSQL = insSQL & ",g0b187"
        insSQL = insSQL & ",g0b188"
        insSQL = insSQL & ",g0b189"
        insSQL = insSQL & ",g0b190"
        insSQL = insSQL & ",g0b191"
        insSQL = insSQL & ",g0b192"
        insSQL = insSQL & ",g0b193"
        insSQL = insSQL & ",g0b194"
        insSQL = insSQL & ",g0b195"
        insSQL = insSQL & ",g0b196"
        insSQL = insSQL & ",g0b197"
        insSQL = insSQL & ",g0b198"
        insSQL = insSQL & ",g0b199"
        insSQL = insSQL & ",g0b200"
        insSQL = insSQL & ",g0b201"
        insSQL = insSQL & ",g0b202"

        ' g0b203 and g0b204 are not named; 205 to 219 makes 15 columns, the last G0B group.
        insSQL = insSQL & ",g0b205"
        insSQL = insSQL & ",g0b206"
        insSQL = insSQL & ",g0b207"
        insSQL = insSQL & ",g0b208"
        insSQL = insSQL & ",g0b209"
        insSQL = insSQL & ",g0b210"
        insSQL = insSQL & ",g0b211"
        insSQL = insSQL & ",g0b212"
        insSQL = insSQL & ",g0b213"
        insSQL = insSQL & ",g0b214"
        insSQL = insSQL & ",g0b215"
        insSQL = insSQL & ",g0b216"
        insSQL = insSQL & ",g0b217"
        insSQL = insSQL & ",g0b218"
        insSQL = insSQL & ",g0b219"

        ' Thirteen GYB columns, GYB3_1 through GYB9_1, all starting at zero. Only GYB3_1 to GYB6_2
        ' are summed later; the update sets the other five back to zero.
        insSQL = insSQL & ",gyb3_1"
        insSQL = insSQL & ",gyb3_2"
        insSQL = insSQL & ",gyb4_1"
        insSQL = insSQL & ",gyb4_2"
        insSQL = insSQL & ",gyb5_1"
        insSQL = insSQL & ",gyb5_2"
        insSQL = insSQL & ",gyb6_1"
        insSQL = insSQL & ",gyb6_2"
        insSQL = insSQL & ",gyb7_1"
        insSQL = insSQL & ",gyb7_2"
        insSQL = insSQL & ",gyb8_1"
        insSQL = insSQL & ",gyb8_2"
        insSQL = insSQL & ",gyb9_1"

        ' The three RITU columns start at zero here and are reset to zero by every update as well.
        insSQL = insSQL & ",ritu01"
        insSQL = insSQL & ",ritu02"
        insSQL = insSQL & ",ritu03"

        ' The three message columns and sel are written only by this insert. The update never
        ' touches them, so a row that already existed keeps whatever they held.
        insSQL = insSQL & ",msg101"
        insSQL = insSQL & ",msg102"
        insSQL = insSQL & ",msg103"
        insSQL = insSQL & ",sel"

        ' cdate and fdate are set only when the row is first inserted; the update leaves both
        ' unchanged.
        insSQL = insSQL & ",cdate"
        insSQL = insSQL & ",fdate"
        insSQL = insSQL & ")"

        ' Values must follow the column list exactly. The first six are the key columns, filled
        ' from the same shared values used in wh1 and gchkkey.
        insSQL = insSQL & " VALUES("
        ' nendo and tuki are quoted text built from the default string form of their values, the
        ' same form wh1 later searches for, so the check and update find this inserted row.
        insSQL = insSQL & " '" & gﾈﾝﾄﾞ & "'"
        insSQL = insSQL & ",'" & gﾈﾝｹﾞﾂ & "'"
        ' tcd, hcd and div go in unquoted as their plain ToString form, without the zero padding
        ' used inside gchkkey.
        insSQL = insSQL & "," + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        insSQL = insSQL & "," + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        insSQL = insSQL & "," + gdiv.ToString()
        ' Stores the key computed at the top of the method, quoted as text.
        insSQL = insSQL & ",'" & gchkkey & "'"

        ' 49 zeros for g0b001 to g0b049. Each zero block below lines up with the column group of
        ' the same position in the list above.
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"

        ' 25 zeros for g0b051 to g0b075.
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"

        ' 72 zeros for g0b077 to g0b148.
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"

        ' 13 zeros for g0b151 to g0b163.
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"

        ' 13 zeros for g0b170 to g0b182.
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"

        ' 19 zeros for g0b184 to g0b202.
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"

        ' 15 zeros for g0b205 to g0b219.
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"

        ' 13 zeros for the GYB columns, GYB3_1 through GYB9_1.
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"

        ' Zeros for ritu01 to ritu03.
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"
        insSQL = insSQL & ",0"

        ' Empty text for msg101 to msg103.
        insSQL = insSQL & ",''"
        insSQL = insSQL & ",''"
        insSQL = insSQL & ",''"
        ' sel starts at zero.
        insSQL = insSQL & ",0"

        ' Both timestamps come from the database's now() at insert time. Because the update does
        ' not touch them, later runs that refresh the totals leave both values as they were.
        insSQL = insSQL & ", now()"
        insSQL = insSQL & ", now()"
        ' The statement ends with a semicolon, matching the summation query, whose where text also
        ' ends in one.
        insSQL = insSQL & ");"

        '集計SQL
        Dim SumSQL = ""

        '集計条件
        whsql = " where tb1.nendo = '" & gﾈﾝﾄﾞ & "' and tb1.tuki =  '" & gﾈﾝｹﾞﾂ & "' and tb1.tcd = " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()

        ' The hcd range depends on which hcd is being rebuilt. There is no Case Else, so for any
        ' other gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ no hcd condition is added, and every hcd under the same year, month
        ' and tcd that passes the g_add check is summed.
        Select Case gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

            Case 0
                ' hcd 0 sums hcd 1 through 887, which leaves out 0, 888 and 999 themselves. This
                ' range is exactly the union of the 888 range (300–887) and the 999 range (1–299),
                ' so, with the same g_add flags, the total for 0 equals the total for 888 plus the
                ' total for 999.
                whsql += " and tb1.hcd between 1   and 887 "

            Case 888
                ' hcd 888 sums hcd 300 through 887, which excludes the target row itself.
                whsql += " and tb1.hcd between 300 and 887 "

            Case 999
                ' hcd 999 sums hcd 1 through 299, also excluding itself and the 888 range.
                whsql += " and tb1.hcd between 1   and 299 "

        End Select


        ' This scalar subquery looks up 報告マスタ for the same tcd and hcd as each GETUB0 row, and
        ' only rows whose lookup returns 1 are summed. A missing master row yields NULL, and NULL
        ' = 1 is not true, so such rows drop out. The subquery must return at most one row per tcd
        ' and hcd, or the database rejects the query.
        whsql += " and ((select g_add from 報告マスタ where  tcd = tb1.tcd and hcd = tb1.hcd) = 1)"

        ' All three grouping columns are fixed by the where clause, so the query returns one row
        ' when any source row matches and none when nothing does. The grouping is what makes the
        ' empty case return no row at all, instead of one row of NULL sums, so HasRows is False
        ' and the update is skipped.
        whsql = whsql & " group by nendo, tuki, tcd;"

        ' One sum per numeric column of the source rows chosen by whsql, all read back from a
        ' single result row.
        strSQL = "select "
        ' Each sum carries a tb1_ alias, and the update reads it back by that alias. A column
        ' added here therefore needs a matching dr1("tb1_...") entry below; a name read below that
        ' is not selected here makes the reader lookup throw.
        strSQL += " sum(G0B001) as tb1_G0B001"
        strSQL += ",sum(G0B002) as tb1_G0B002"
        strSQL += ",sum(G0B003) as tb1_G0B003"
        strSQL += ",sum(G0B004) as tb1_G0B004"
        strSQL += ",sum(G0B005) as tb1_G0B005"
        strSQL += ",sum(G0B006) as tb1_G0B006"
        strSQL += ",sum(G0B007) as tb1_G0B007"
        strSQL += ",sum(G0B008) as tb1_G0B008"
        strSQL += ",sum(G0B009) as tb1_G0B009"
        strSQL += ",sum(G0B010) as tb1_G0B010"
        strSQL += ",sum(G0B011) as tb1_G0B011"
        strSQL += ",sum(G0B012) as tb1_G0B012"
        strSQL += ",sum(G0B013) as tb1_G0B013"
        strSQL += ",sum(G0B014) as tb1_G0B014"
        strSQL += ",sum(G0B015) as tb1_G0B015"
        strSQL += ",sum(G0B016) as tb1_G0B016"
        strSQL += ",sum(G0B017) as tb1_G0B017"
        strSQL += ",sum(G0B018) as tb1_G0B018"
        strSQL += ",sum(G0B019) as tb1_G0B019"
        strSQL += ",sum(G0B020) as tb1_G0B020"
        strSQL += ",sum(G0B021) as tb1_G0B021"
        strSQL += ",sum(G0B022) as tb1_G0B022"
        strSQL += ",sum(G0B023) as tb1_G0B023"
        strSQL += ",sum(G0B024) as tb1_G0B024"
        strSQL += ",sum(G0B025) as tb1_G0B025"
        strSQL += ",sum(G0B026) as tb1_G0B026"
        strSQL += ",sum(G0B027) as tb1_G0B027"
        strSQL += ",sum(G0B028) as tb1_G0B028"
        strSQL += ",sum(G0B029) as tb1_G0B029"
        strSQL += ",sum(G0B030) as tb1_G0B030"
        strSQL += ",sum(G0B031) as tb1_G0B031"
        strSQL += ",sum(G0B032) as tb1_G0B032"
        strSQL += ",sum(G0B033) as tb1_G0B033"
        strSQL += ",sum(G0B034) as tb1_G0B034"
        strSQL += ",sum(G0B035) as tb1_G0B035"
        strSQL += ",sum(G0B036) as tb1_G0B036"
        strSQL += ",sum(G0B037) as tb1_G0B037"
        strSQL += ",sum(G0B038) as tb1_G0B038"
        strSQL += ",sum(G0B039) as tb1_G0B039"
        strSQL += ",sum(G0B040) as tb1_G0B040"
        strSQL += ",sum(G0B041) as tb1_G0B041"
        strSQL += ",sum(G0B042) as tb1_G0B042"
        strSQL += ",sum(G0B043) as tb1_G0B043"
        strSQL += ",sum(G0B044) as tb1_G0B044"
        strSQL += ",sum(G0B045) as tb1_G0B045"
        strSQL += ",sum(G0B046) as tb1_G0B046"
        strSQL += ",sum(G0B047) as tb1_G0B047"
        strSQL += ",sum(G0B048) as tb1_G0B048"
        strSQL += ",sum(G0B049) as tb1_G0B049"
        ' G0B050 is absent here, as it is from the insert. The later gaps (076, 149–150, 164–169,
        ' 183, 203–204) follow the same column list, so neither the insert nor the update writes
        ' those columns.
        strSQL += ",sum(G0B051) as tb1_G0B051"
        strSQL += ",sum(G0B052) as tb1_G0B052"
        strSQL += ",sum(G0B053) as tb1_G0B053"
        strSQL += ",sum(G0B054) as tb1_G0B054"
        strSQL += ",sum(G0B055) as tb1_G0B055"
        strSQL += ",sum(G0B056) as tb1_G0B056"
        strSQL += ",sum(G0B057) as tb1_G0B057"
        strSQL += ",sum(G0B058) as tb1_G0B058"
        strSQL += ",sum(G0B059) as tb1_G0B059"
        strSQL += ",sum(G0B060) as tb1_G0B060"
        strSQL += ",sum(G0B061) as tb1_G0B061"
        strSQL += ",sum(G0B062) as tb1_G0B062"
        strSQL += ",sum(G0B063) as tb1_G0B063"
        strSQL += ",sum(G0B064) as tb1_G0B064"
        strSQL += ",sum(G0B065) as tb1_G0B065"
        strSQL += ",sum(G0B066) as tb1_G0B066"
        strSQL += ",sum(G0B067) as tb1_G0B067"
        strSQL += ",sum(G0B068) as tb1_G0B068"
        strSQL += ",sum(G0B069) as tb1_G0B069"
        strSQL += ",sum(G0B070) as tb1_G0B070"
        strSQL += ",sum(G0B071) as tb1_G0B071"
        strSQL += ",sum(G0B072) as tb1_G0B072"
        strSQL += ",sum(G0B073) as tb1_G0B073"
        strSQL += ",sum(G0B074) as tb1_G0B074"
        strSQL += ",sum(G0B075) as tb1_G0B075"
        strSQL += ",sum(G0B077) as tb1_G0B077"
        strSQL += ",sum(G0B078) as tb1_G0B078"
        strSQL += ",sum(G0B079) as tb1_G0B079"
        strSQL += ",sum(G0B080) as tb1_G0B080"
        strSQL += ",sum(G0B081) as tb1_G0B081"
        strSQL += ",sum(G0B082) as tb1_G0B082"
        strSQL += ",sum(G0B083) as tb1_G0B083"
        strSQL += ",sum(G0B084) as tb1_G0B084"
        strSQL += ",sum(G0B085) as tb1_G0B085"
        strSQL += ",sum(G0B086) as tb1_G0B086"
        strSQL += ",sum(G0B087) as tb1_G0B087"
        strSQL += ",sum(G0B088) as tb1_G0B088"
        strSQL += ",sum(G0B089) as tb1_G0B089"
        strSQL += ",sum(G0B090) as tb1_G0B090"
        strSQL += ",sum(G0B091) as tb1_G0B091"
        strSQL += ",sum(G0B092) as tb1_G0B092"
        strSQL += ",sum(G0B093) as tb1_G0B093"
        strSQL += ",sum(G0B094) as tb1_G0B094"
        strSQL += ",sum(G0B095) as tb1_G0B095"
        strSQL += ",sum(G0B096) as tb1_G0B096"
        strSQL += ",sum(G0B097) as tb1_G0B097"
        strSQL += ",sum(G0B098) as tb1_G0B098"
        strSQL += ",sum(G0B099) as tb1_G0B099"
        strSQL += ",sum(G0B100) as tb1_G0B100"
        strSQL += ",sum(G0B101) as tb1_G0B101"
        strSQL += ",sum(G0B102) as tb1_G0B102"
        strSQL += ",sum(G0B103) as tb1_G0B103"
        strSQL += ",sum(G0B104) as tb1_G0B104"
        strSQL += ",sum(G0B105) as tb1_G0B105"
        strSQL += ",sum(G0B106) as tb1_G0B106"
        strSQL += ",sum(G0B107) as tb1_G0B107"
        strSQL += ",sum(G0B108) as tb1_G0B108"
        strSQL += ",sum(G0B109) as tb1_G0B109"
        strSQL += ",sum(G0B110) as tb1_G0B110"
        strSQL += ",sum(G0B111) as tb1_G0B111"
        strSQL += ",sum(G0B112) as tb1_G0B112"
        strSQL += ",sum(G0B113) as tb1_G0B113"
        strSQL += ",sum(G0B114) as tb1_G0B114"
        strSQL += ",sum(G0B115) as tb1_G0B115"
        strSQL += ",sum(G0B116) as tb1_G0B116"
        strSQL += ",sum(G0B117) as tb1_G0B117"
        strSQL += ",sum(G0B118) as tb1_G0B118"
        strSQL += ",sum(G0B119) as tb1_G0B119"
        strSQL += ",sum(G0B120) as tb1_G0B120"
        strSQL += ",sum(G0B121) as tb1_G0B121"
        strSQL += ",sum(G0B122) as tb1_G0B122"
        strSQL += ",sum(G0B123) as tb1_G0B123"
        strSQL += ",sum(G0B124) as tb1_G0B124"
        strSQL += ",sum(G0B125) as tb1_G0B125"
        strSQL += ",sum(G0B126) as tb1_G0B126"
        strSQL += ",sum(G0B127) as tb1_G0B127"
        strSQL += ",sum(G0B128) as tb1_G0B128"
        strSQL += ",sum(G0B129) as tb1_G0B129"
        strSQL += ",sum(G0B130) as tb1_G0B130"
        strSQL += ",sum(G0B131) as tb1_G0B131"
        strSQL += ",sum(G0B132) as tb1_G0B132"
        strSQL += ",sum(G0B133) as tb1_G0B133"
        strSQL += ",sum(G0B134) as tb1_G0B134"
        strSQL += ",sum(G0B135) as tb1_G0B135"
        strSQL += ",sum(G0B136) as tb1_G0B136"
        strSQL += ",sum(G0B137) as tb1_G0B137"
        strSQL += ",sum(G0B138) as tb1_G0B138"
        strSQL += ",sum(G0B139) as tb1_G0B139"
        strSQL += ",sum(G0B140) as tb1_G0B140"
        strSQL += ",sum(G0B141) as tb1_G0B141"
        strSQL += ",sum(G0B142) as tb1_G0B142"
        strSQL += ",sum(G0B143) as tb1_G0B143"
        strSQL += ",sum(G0B144) as tb1_G0B144"
        strSQL += ",sum(G0B145) as tb1_G0B145"
        strSQL += ",sum(G0B146) as tb1_G0B146"
        strSQL += ",sum(G0B147) as tb1_G0B147"
        strSQL += ",sum(G0B148) as tb1_G0B148"
        strSQL += ",sum(G0B151) as tb1_G0B151"
        strSQL += ",sum(G0B152) as tb1_G0B152"
        strSQL += ",sum(G0B153) as tb1_G0B153"
        strSQL += ",sum(G0B154) as tb1_G0B154"
        strSQL += ",sum(G0B155) as tb1_G0B155"
        strSQL += ",sum(G0B156) as tb1_G0B156"
        strSQL += ",sum(G0B157) as tb1_G0B157"
        strSQL += ",sum(G0B158) as tb1_G0B158"
        strSQL += ",sum(G0B159) as tb1_G0B159"
        strSQL += ",sum(G0B160) as tb1_G0B160"
        strSQL += ",sum(G0B161) as tb1_G0B161"
        strSQL += ",sum(G0B162) as tb1_G0B162"
        strSQL += ",sum(G0B163) as tb1_G0B163"
        strSQL += ",sum(G0B170) as tb1_G0B170"
        strSQL += ",sum(G0B171) as tb1_G0B171"
        strSQL += ",sum(G0B172) as tb1_G0B172"
        strSQL += ",sum(G0B173) as tb1_G0B173"
        strSQL += ",sum(G0B174) as tb1_G0B174"
        strSQL += ",sum(G0B175) as tb1_G0B175"
        strSQL += ",sum(G0B176) as tb1_G0B176"
        strSQL += ",sum(G0B177) as tb1_G0B177"
        strSQL += ",sum(G0B178) as tb1_G0B178"
        strSQL += ",sum(G0B179) as tb1_G0B179"
        strSQL += ",sum(G0B180) as tb1_G0B180"
        strSQL += ",sum(G0B181) as tb1_G0B181"
        strSQL += ",sum(G0B182) as tb1_G0B182"
        strSQL += ",sum(G0B184) as tb1_G0B184"
        strSQL += ",sum(G0B185) as tb1_G0B185"
        strSQL += ",sum(G0B186) as tb1_G0B186"
        strSQL += ",sum(G0B187) as tb1_G0B187"
        strSQL += ",sum(G0B188) as tb1_G0B188"
        strSQL += ",sum(G0B189) as tb1_G0B189"
        strSQL += ",sum(G0B190) as tb1_G0B190"
        strSQL += ",sum(G0B191) as tb1_G0B191"
        strSQL += ",sum(G0B192) as tb1_G0B192"
        strSQL += ",sum(G0B193) as tb1_G0B193"
        strSQL += ",sum(G0B194) as tb1_G0B194"
        strSQL += ",sum(G0B195) as tb1_G0B195"
        strSQL += ",sum(G0B196) as tb1_G0B196"
        strSQL += ",sum(G0B197) as tb1_G0B197"
        strSQL += ",sum(G0B198) as tb1_G0B198"
        strSQL += ",sum(G0B199) as tb1_G0B199"
        strSQL += ",sum(G0B200) as tb1_G0B200"
        strSQL += ",sum(G0B201) as tb1_G0B201"
        strSQL += ",sum(G0B202) as tb1_G0B202"
        strSQL += ",sum(G0B205) as tb1_G0B205"
        strSQL += ",sum(G0B206) as tb1_G0B206"
        strSQL += ",sum(G0B207) as tb1_G0B207"
        strSQL += ",sum(G0B208) as tb1_G0B208"
        strSQL += ",sum(G0B209) as tb1_G0B209"
        strSQL += ",sum(G0B210) as tb1_G0B210"
        strSQL += ",sum(G0B211) as tb1_G0B211"
        strSQL += ",sum(G0B212) as tb1_G0B212"
        strSQL += ",sum(G0B213) as tb1_G0B213"
        strSQL += ",sum(G0B214) as tb1_G0B214"
        strSQL += ",sum(G0B215) as tb1_G0B215"
        strSQL += ",sum(G0B216) as tb1_G0B216"
        strSQL += ",sum(G0B217) as tb1_G0B217"
        strSQL += ",sum(G0B218) as tb1_G0B218"
        strSQL += ",sum(G0B219) as tb1_G0B219"
        ' Only GYB3_1 to GYB6_2 are summed. GYB7_1 to GYB9_1 and the RITU columns get zero in the
        ' update instead of a total.
        strSQL += ",sum(GYB3_1) as tb1_GYB3_1"
        strSQL += ",sum(GYB3_2) as tb1_GYB3_2"
        strSQL += ",sum(GYB4_1) as tb1_GYB4_1"
        strSQL += ",sum(GYB4_2) as tb1_GYB4_2"
        strSQL += ",sum(GYB5_1) as tb1_GYB5_1"
        strSQL += ",sum(GYB5_2) as tb1_GYB5_2"
        strSQL += ",sum(GYB6_1) as tb1_GYB6_1"
        strSQL += ",sum(GYB6_2) as tb1_GYB6_2"
        ' The tb1 alias is needed because whsql refers to tb1.nendo and similar columns. Its g_add
        ' subquery also correlates on tb1.tcd and tb1.hcd, which ties each master lookup to the
        ' outer row.
        strSQL += " from GETUB0 as tb1"
        ' whsql supplies the where, the hcd range, the g_add filter and the group by, ending in a
        ' semicolon.
        strSQL += whsql


        ' All four statements run inside one Try, so any database failure is wrapped once and
        ' whichever reader dr1 holds is disposed in Finally.
        Try
            '存在チェック
            dr1 = db.ExecuteSql2(chkSQL, -1)
            'データがない場合は挿入
            If dr1.HasRows = False Then
                ' Runs only when the check returned no row, so calling again for the same key adds
                ' no second row. A freshly inserted row keeps zero totals and empty messages if
                ' the summation then finds nothing to add up.
                db.ExecuteSql(insSQL, -1)
            End If
            ' Releases the check reader before dr1 is reassigned; the Finally block only disposes
            ' whatever dr1 refers to at the end, so without this the first reader would not be
            ' disposed here.
            dr1.Dispose()

            'データ集計
            dr1 = db.ExecuteSql2(strSQL, -1)

            '集計結果で対象データを更新
            If dr1.HasRows = True Then
                ' Only the first row is read; the grouping guarantees there is at most one.
                dr1.Read()

                ' The UPDATE has no table alias, which is why its where clause is taken from wh1
                ' with the tb1. prefixes removed at the end.
                SumSQL = "update GETUB0 set "
                ' Each total is appended as the reader value's string form without quotes, so the
                ' sums are taken to be numeric. The totals replace the stored values rather than
                ' adding to them, so running the method again on unchanged source rows writes the
                ' same numbers.
                SumSQL = SumSQL & " G0B001 = " & dr1("tb1_G0B001")
                SumSQL = SumSQL & ",G0B002 = " & dr1("tb1_G0B002")
                SumSQL = SumSQL & ",G0B003 = " & dr1("tb1_G0B003")
                SumSQL = SumSQL & ",G0B004 = " & dr1("tb1_G0B004")
                SumSQL = SumSQL & ",G0B005 = " & dr1("tb1_G0B005")
                SumSQL = SumSQL & ",G0B006 = " & dr1("tb1_G0B006")
                SumSQL = SumSQL & ",G0B007 = " & dr1("tb1_G0B007")
                SumSQL = SumSQL & ",G0B008 = " & dr1("tb1_G0B008")
                SumSQL = SumSQL & ",G0B009 = " & dr1("tb1_G0B009")
                SumSQL = SumSQL & ",G0B010 = " & dr1("tb1_G0B010")
                SumSQL = SumSQL & ",G0B011 = " & dr1("tb1_G0B011")
                SumSQL = SumSQL & ",G0B012 = " & dr1("tb1_G0B012")
                SumSQL = SumSQL & ",G0B013 = " & dr1("tb1_G0B013")
                SumSQL = SumSQL & ",G0B014 = " & dr1("tb1_G0B014")
                SumSQL = SumSQL & ",G0B015 = " & dr1("tb1_G0B015")
                SumSQL = SumSQL & ",G0B016 = " & dr1("tb1_G0B016")
                SumSQL = SumSQL & ",G0B017 = " & dr1("tb1_G0B017")
                SumSQL = SumSQL & ",G0B018 = " & dr1("tb1_G0B018")
                SumSQL = SumSQL & ",G0B019 = " & dr1("tb1_G0B019")
                SumSQL = SumSQL & ",G0B020 = " & dr1("tb1_G0B020")
                SumSQL = SumSQL & ",G0B021 = " & dr1("tb1_G0B021")
                SumSQL = SumSQL & ",G0B022 = " & dr1("tb1_G0B022")
                SumSQL = SumSQL & ",G0B023 = " & dr1("tb1_G0B023")
                SumSQL = SumSQL & ",G0B024 = " & dr1("tb1_G0B024")
                SumSQL = SumSQL & ",G0B025 = " & dr1("tb1_G0B025")
                SumSQL = SumSQL & ",G0B026 = " & dr1("tb1_G0B026")
                SumSQL = SumSQL & ",G0B027 = " & dr1("tb1_G0B027")
                SumSQL = SumSQL & ",G0B028 = " & dr1("tb1_G0B028")
                SumSQL = SumSQL & ",G0B029 = " & dr1("tb1_G0B029")
                SumSQL = SumSQL & ",G0B030 = " & dr1("tb1_G0B030")
                SumSQL = SumSQL & ",G0B031 = " & dr1("tb1_G0B031")
                SumSQL = SumSQL & ",G0B032 = " & dr1("tb1_G0B032")
                SumSQL = SumSQL & ",G0B033 = " & dr1("tb1_G0B033")
                SumSQL = SumSQL & ",G0B034 = " & dr1("tb1_G0B034")
                SumSQL = SumSQL & ",G0B035 = " & dr1("tb1_G0B035")
                SumSQL = SumSQL & ",G0B036 = " & dr1("tb1_G0B036")
                SumSQL = SumSQL & ",G0B037 = " & dr1("tb1_G0B037")
                SumSQL = SumSQL & ",G0B038 = " & dr1("tb1_G0B038")
                SumSQL = SumSQL & ",G0B039 = " & dr1("tb1_G0B039")
                SumSQL = SumSQL & ",G0B040 = " & dr1("tb1_G0B040")
                SumSQL = SumSQL & ",G0B041 = " & dr1("tb1_G0B041")
                SumSQL = SumSQL & ",G0B042 = " & dr1("tb1_G0B042")
                SumSQL = SumSQL & ",G0B043 = " & dr1("tb1_G0B043")
                SumSQL = SumSQL & ",G0B044 = " & dr1("tb1_G0B044")
                SumSQL = SumSQL & ",G0B045 = " & dr1("tb1_G0B045")
                SumSQL = SumSQL & ",G0B046 = " & dr1("tb1_G0B046")
                SumSQL = SumSQL & ",G0B047 = " & dr1("tb1_G0B047")
                SumSQL = SumSQL & ",G0B048 = " & dr1("tb1_G0B048")
                SumSQL = SumSQL & ",G0B049 = " & dr1("tb1_G0B049")
                SumSQL = SumSQL & ",G0B051 = " & dr1("tb1_G0B051")
                SumSQL = SumSQL & ",G0B052 = " & dr1("tb1_G0B052")
                SumSQL = SumSQL & ",G0B053 = " & dr1("tb1_G0B053")
                SumSQL = SumSQL & ",G0B054 = " & dr1("tb1_G0B054")
                SumSQL = SumSQL & ",G0B055 = " & dr1("tb1_G0B055")
                SumSQL = SumSQL & ",G0B056 = " & dr1("tb1_G0B056")
                SumSQL = SumSQL & ",G0B057 = " & dr1("tb1_G0B057")
                SumSQL = SumSQL & ",G0B058 = " & dr1("tb1_G0B058")
                SumSQL = SumSQL & ",G0B059 = " & dr1("tb1_G0B059")
                SumSQL = SumSQL & ",G0B060 = " & dr1("tb1_G0B060")
                SumSQL = SumSQL & ",G0B061 = " & dr1("tb1_G0B061")
                SumSQL = SumSQL & ",G0B062 = " & dr1("tb1_G0B062")
                SumSQL = SumSQL & ",G0B063 = " & dr1("tb1_G0B063")
                SumSQL = SumSQL & ",G0B064 = " & dr1("tb1_G0B064")
                SumSQL = SumSQL & ",G0B065 = " & dr1("tb1_G0B065")
                SumSQL = SumSQL & ",G0B066 = " & dr1("tb1_G0B066")
                SumSQL = SumSQL & ",G0B067 = " & dr1("tb1_G0B067")
                SumSQL = SumSQL & ",G0B068 = " & dr1("tb1_G0B068")
                SumSQL = SumSQL & ",G0B069 = " & dr1("tb1_G0B069")
                SumSQL = SumSQL & ",G0B070 = " & dr1("tb1_G0B070")
                SumSQL = SumSQL & ",G0B071 = " & dr1("tb1_G0B071")
                SumSQL = SumSQL & ",G0B072 = " & dr1("tb1_G0B072")
                SumSQL = SumSQL & ",G0B073 = " & dr1("tb1_G0B073")
                SumSQL = SumSQL & ",G0B074 = " & dr1("tb1_G0B074")
                SumSQL = SumSQL & ",G0B075 = " & dr1("tb1_G0B075")
                SumSQL = SumSQL & ",G0B077 = " & dr1("tb1_G0B077")
                SumSQL = SumSQL & ",G0B078 = " & dr1("tb1_G0B078")
                SumSQL = SumSQL & ",G0B079 = " & dr1("tb1_G0B079")
                SumSQL = SumSQL & ",G0B080 = " & dr1("tb1_G0B080")
                SumSQL = SumSQL & ",G0B081 = " & dr1("tb1_G0B081")
                SumSQL = SumSQL & ",G0B082 = " & dr1("tb1_G0B082")
                SumSQL = SumSQL & ",G0B083 = " & dr1("tb1_G0B083")
                SumSQL = SumSQL & ",G0B084 = " & dr1("tb1_G0B084")
                SumSQL = SumSQL & ",G0B085 = " & dr1("tb1_G0B085")
                SumSQL = SumSQL & ",G0B086 = " & dr1("tb1_G0B086")
                SumSQL = SumSQL & ",G0B087 = " & dr1("tb1_G0B087")
                SumSQL = SumSQL & ",G0B088 = " & dr1("tb1_G0B088")
                SumSQL = SumSQL & ",G0B089 = " & dr1("tb1_G0B089")
                SumSQL = SumSQL & ",G0B090 = " & dr1("tb1_G0B090")
                SumSQL = SumSQL & ",G0B091 = " & dr1("tb1_G0B091")
                SumSQL = SumSQL & ",G0B092 = " & dr1("tb1_G0B092")
                SumSQL = SumSQL & ",G0B093 = " & dr1("tb1_G0B093")
                SumSQL = SumSQL & ",G0B094 = " & dr1("tb1_G0B094")
                SumSQL = SumSQL & ",G0B095 = " & dr1("tb1_G0B095")
                SumSQL = SumSQL & ",G0B096 = " & dr1("tb1_G0B096")
                SumSQL = SumSQL & ",G0B097 = " & dr1("tb1_G0B097")
                SumSQL = SumSQL & ",G0B098 = " & dr1("tb1_G0B098")
                SumSQL = SumSQL & ",G0B099 = " & dr1("tb1_G0B099")
                SumSQL = SumSQL & ",G0B100 = " & dr1("tb1_G0B100")
                SumSQL = SumSQL & ",G0B101 = " & dr1("tb1_G0B101")
                SumSQL = SumSQL & ",G0B102 = " & dr1("tb1_G0B102")
                SumSQL = SumSQL & ",G0B103 = " & dr1("tb1_G0B103")
                SumSQL = SumSQL & ",G0B104 = " & dr1("tb1_G0B104")
                SumSQL = SumSQL & ",G0B105 = " & dr1("tb1_G0B105")
                SumSQL = SumSQL & ",G0B106 = " & dr1("tb1_G0B106")
                SumSQL = SumSQL & ",G0B107 = " & dr1("tb1_G0B107")
                SumSQL = SumSQL & ",G0B108 = " & dr1("tb1_G0B108")
                SumSQL = SumSQL & ",G0B109 = " & dr1("tb1_G0B109")
                SumSQL = SumSQL & ",G0B110 = " & dr1("tb1_G0B110")
                SumSQL = SumSQL & ",G0B111 = " & dr1("tb1_G0B111")
                SumSQL = SumSQL & ",G0B112 = " & dr1("tb1_G0B112")
                SumSQL = SumSQL & ",G0B113 = " & dr1("tb1_G0B113")
                SumSQL = SumSQL & ",G0B114 = " & dr1("tb1_G0B114")
                SumSQL = SumSQL & ",G0B115 = " & dr1("tb1_G0B115")
                SumSQL = SumSQL & ",G0B116 = " & dr1("tb1_G0B116")
                SumSQL = SumSQL & ",G0B117 = " & dr1("tb1_G0B117")
                SumSQL = SumSQL & ",G0B118 = " & dr1("tb1_G0B118")
                SumSQL = SumSQL & ",G0B119 = " & dr1("tb1_G0B119")
                SumSQL = SumSQL & ",G0B120 = " & dr1("tb1_G0B120")
                SumSQL = SumSQL & ",G0B121 = " & dr1("tb1_G0B121")
                SumSQL = SumSQL & ",G0B122 = " & dr1("tb1_G0B122")
                SumSQL = SumSQL & ",G0B123 = " & dr1("tb1_G0B123")
                SumSQL = SumSQL & ",G0B124 = " & dr1("tb1_G0B124")
                SumSQL = SumSQL & ",G0B125 = " & dr1("tb1_G0B125")
                SumSQL = SumSQL & ",G0B126 = " & dr1("tb1_G0B126")
                SumSQL = SumSQL & ",G0B127 = " & dr1("tb1_G0B127")
                SumSQL = SumSQL & ",G0B128 = " & dr1("tb1_G0B128")
                SumSQL = SumSQL & ",G0B129 = " & dr1("tb1_G0B129")
                SumSQL = SumSQL & ",G0B130 = " & dr1("tb1_G0B130")
                SumSQL = SumSQL & ",G0B131 = " & dr1("tb1_G0B131")
                SumSQL = SumSQL & ",G0B132 = " & dr1("tb1_G0B132")
                SumSQL = SumSQL & ",G0B133 = " & dr1("tb1_G0B133")
                SumSQL = SumSQL & ",G0B134 = " & dr1("tb1_G0B134")
                SumSQL = SumSQL & ",G0B135 = " & dr1("tb1_G0B135")
                SumSQL = SumSQL & ",G0B136 = " & dr1("tb1_G0B136")
                SumSQL = SumSQL & ",G0B137 = " & dr1("tb1_G0B137")
                SumSQL = SumSQL & ",G0B138 = " & dr1("tb1_G0B138")
                SumSQL = SumSQL & ",G0B139 = " & dr1("tb1_G0B139")
                SumSQL = SumSQL & ",G0B140 = " & dr1("tb1_G0B140")
                SumSQL = SumSQL & ",G0B141 = " & dr1("tb1_G0B141")
                SumSQL = SumSQL & ",G0B142 = " & dr1("tb1_G0B142")
                SumSQL = SumSQL & ",G0B143 = " & dr1("tb1_G0B143")
                SumSQL = SumSQL & ",G0B144 = " & dr1("tb1_G0B144")
                SumSQL = SumSQL & ",G0B145 = " & dr1("tb1_G0B145")
                SumSQL = SumSQL & ",G0B146 = " & dr1("tb1_G0B146")
                SumSQL = SumSQL & ",G0B147 = " & dr1("tb1_G0B147")
                SumSQL = SumSQL & ",G0B148 = " & dr1("tb1_G0B148")
                SumSQL = SumSQL & ",G0B151 = " & dr1("tb1_G0B151")
                SumSQL = SumSQL & ",G0B152 = " & dr1("tb1_G0B152")
                SumSQL = SumSQL & ",G0B153 = " & dr1("tb1_G0B153")
                SumSQL = SumSQL & ",G0B154 = " & dr1("tb1_G0B154")
                SumSQL = SumSQL & ",G0B155 = " & dr1("tb1_G0B155")
                SumSQL = SumSQL & ",G0B156 = " & dr1("tb1_G0B156")
                SumSQL = SumSQL & ",G0B157 = " & dr1("tb1_G0B157")
                SumSQL = SumSQL & ",G0B158 = " & dr1("tb1_G0B158")
                SumSQL = SumSQL & ",G0B159 = " & dr1("tb1_G0B159")
                SumSQL = SumSQL & ",G0B160 = " & dr1("tb1_G0B160")
                SumSQL = SumSQL & ",G0B161 = " & dr1("tb1_G0B161")
                SumSQL = SumSQL & ",G0B162 = " & dr1("tb1_G0B162")
                SumSQL = SumSQL & ",G0B163 = " & dr1("tb1_G0B163")
                SumSQL = SumSQL & ",G0B170 = " & dr1("tb1_G0B170")
                SumSQL = SumSQL & ",G0B171 = " & dr1("tb1_G0B171")
                SumSQL = SumSQL & ",G0B172 = " & dr1("tb1_G0B172")
                SumSQL = SumSQL & ",G0B173 = " & dr1("tb1_G0B173")
                SumSQL = SumSQL & ",G0B174 = " & dr1("tb1_G0B174")
                SumSQL = SumSQL & ",G0B175 = " & dr1("tb1_G0B175")
                SumSQL = SumSQL & ",G0B176 = " & dr1("tb1_G0B176")
                SumSQL = SumSQL & ",G0B177 = " & dr1("tb1_G0B177")
                SumSQL = SumSQL & ",G0B178 = " & dr1("tb1_G0B178")
                SumSQL = SumSQL & ",G0B179 = " & dr1("tb1_G0B179")
                SumSQL = SumSQL & ",G0B180 = " & dr1("tb1_G0B180")
                SumSQL = SumSQL & ",G0B181 = " & dr1("tb1_G0B181")
                SumSQL = SumSQL & ",G0B182 = " & dr1("tb1_G0B182")
                SumSQL = SumSQL & ",G0B184 = " & dr1("tb1_G0B184")
                SumSQL = SumSQL & ",G0B185 = " & dr1("tb1_G0B185")
                SumSQL = SumSQL & ",G0B186 = " & dr1("tb1_G0B186")
                SumSQL = SumSQL & ",G0B187 = " & dr1("tb1_G0B187")
                SumSQL = SumSQL & ",G0B188 = " & dr1("tb1_G0B188")
                SumSQL = SumSQL & ",G0B189 = " & dr1("tb1_G0B189")
                SumSQL = SumSQL & ",G0B190 = " & dr1("tb1_G0B190")
                SumSQL = SumSQL & ",G0B191 = " & dr1("tb1_G0B191")
                SumSQL = SumSQL & ",G0B192 = " & dr1("tb1_G0B192")
                SumSQL = SumSQL & ",G0B193 = " & dr1("tb1_G0B193")
                SumSQL = SumSQL & ",G0B194 = " & dr1("tb1_G0B194")
                SumSQL = SumSQL & ",G0B195 = " & dr1("tb1_G0B195")
                SumSQL = SumSQL & ",G0B196 = " & dr1("tb1_G0B196")
                SumSQL = SumSQL & ",G0B197 = " & dr1("tb1_G0B197")
                SumSQL = SumSQL & ",G0B198 = " & dr1("tb1_G0B198")
                SumSQL = SumSQL & ",G0B199 = " & dr1("tb1_G0B199")
                SumSQL = SumSQL & ",G0B200 = " & dr1("tb1_G0B200")
                SumSQL = SumSQL & ",G0B201 = " & dr1("tb1_G0B201")
                SumSQL = SumSQL & ",G0B202 = " & dr1("tb1_G0B202")
                SumSQL = SumSQL & ",G0B205 = " & dr1("tb1_G0B205")
                SumSQL = SumSQL & ",G0B206 = " & dr1("tb1_G0B206")
                SumSQL = SumSQL & ",G0B207 = " & dr1("tb1_G0B207")
                SumSQL = SumSQL & ",G0B208 = " & dr1("tb1_G0B208")
                SumSQL = SumSQL & ",G0B209 = " & dr1("tb1_G0B209")
                SumSQL = SumSQL & ",G0B210 = " & dr1("tb1_G0B210")
                SumSQL = SumSQL & ",G0B211 = " & dr1("tb1_G0B211")
                SumSQL = SumSQL & ",G0B212 = " & dr1("tb1_G0B212")
                SumSQL = SumSQL & ",G0B213 = " & dr1("tb1_G0B213")
                SumSQL = SumSQL & ",G0B214 = " & dr1("tb1_G0B214")
                SumSQL = SumSQL & ",G0B215 = " & dr1("tb1_G0B215")
                SumSQL = SumSQL & ",G0B216 = " & dr1("tb1_G0B216")
                SumSQL = SumSQL & ",G0B217 = " & dr1("tb1_G0B217")
                SumSQL = SumSQL & ",G0B218 = " & dr1("tb1_G0B218")
                SumSQL = SumSQL & ",G0B219 = " & dr1("tb1_G0B219")

                ' GYB3_1 to GYB6_2 take their totals from the same result row as the G0B columns.
                SumSQL = SumSQL & ",GYB3_1 = " & dr1("tb1_GYB3_1")
                SumSQL = SumSQL & ",GYB3_2 = " & dr1("tb1_GYB3_2")
                SumSQL = SumSQL & ",GYB4_1 = " & dr1("tb1_GYB4_1")
                SumSQL = SumSQL & ",GYB4_2 = " & dr1("tb1_GYB4_2")
                SumSQL = SumSQL & ",GYB5_1 = " & dr1("tb1_GYB5_1")
                SumSQL = SumSQL & ",GYB5_2 = " & dr1("tb1_GYB5_2")
                SumSQL = SumSQL & ",GYB6_1 = " & dr1("tb1_GYB6_1")
                SumSQL = SumSQL & ",GYB6_2 = " & dr1("tb1_GYB6_2")

                ' These eight columns, GYB7_1 to GYB9_1 and RITU01 to RITU03, are set to zero on
                ' every run that reaches the update, so any value written to them before this call
                ' is overwritten.
                SumSQL = SumSQL & ",GYB7_1 = 0"
                SumSQL = SumSQL & ",GYB7_2 = 0"
                SumSQL = SumSQL & ",GYB8_1 = 0"
                SumSQL = SumSQL & ",GYB8_2 = 0"
                SumSQL = SumSQL & ",GYB9_1 = 0"
                SumSQL = SumSQL & ",RITU01 = 0"
                SumSQL = SumSQL & ",RITU02 = 0"
                SumSQL = SumSQL & ",RITU03 = 0"
                ' Removing every "tb1." turns wh1 into a plain where clause that points at the
                ' single target row. With tcd 7 and hcd 888 the tail reads: where nendo = '…' and
                ' tuki = '…' and tcd = 7 and hcd = 888.
                SumSQL = SumSQL & wh1.Replace("tb1.", "")
                ' Updates only the row matching the exact key, never the source rows that were
                ' summed.
                db.ExecuteSql(SumSQL, -1)
            End If

            ' Reached only when every statement succeeded, including the case where the summation
            ' found no rows and no update ran.
            bRet = True
        Catch ex As Exception
            ' Every failure, from any of the statements or a reader column lookup, is rethrown
            ' with the method name as its message and the original as InnerException, so the cause
            ' is found there. A failure after the insert leaves the inserted zero row in place,
            ' since nothing in this method removes it.
            Throw New Exception("GB0集0", ex)
        Finally
            ' Disposes the reader from whichever query ran last, whether or not an exception
            ' occurred.
            If dr1 IsNot Nothing Then dr1.Dispose()
        End Try

        ' True on every path that reaches this line, since the Catch always throws.
        Return bRet

    End Function

End Class
