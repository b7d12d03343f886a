' Builds SQL SELECT text over GETUB0 (tb1) and GETUB02 (tb2) for three reports and passes each
' query, with a report key, to PrintExec. Each method returns True only when PrintExec returns
' True, and rethrows any exception with its key added to the front of the message. Row selection
' depends on the shared fields gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gikbn1, so these
' must be set before any method is called. GB0印72 covers HCD 1 to 887 and reads each row's own
' status from 状況F. The two GBS methods cover HCD 000 and codes above 887, and read status from
' 状況県F at HCD 000.
#Region "Imports"
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
#End Region

Partial Public Class ClsPrint
    Inherits System.Web.UI.Page


#Region "（内部）ＧＢ０印刷"
    ''' <summary>
    ''' Prints the GB0印72 report for insurer codes 1 to 887, using the same G0B096 column block as
    ''' GBS印72 plus the GYB7–9 and RITU columns and the creator name from 作成者マスタ.
    ''' </summary>
    Public Function GB0印72_Print() As Boolean

        ' Stays False unless PrintExec returns True, so a False result from PrintExec reaches the
        ' caller as False rather than as an exception.
        Dim rtn As Boolean = False

        Dim s As String = ""

        '印刷データ検索
        s = "select "
        ' The four key columns come first; they are also the four columns that pair each tb1 row
        ' with its tb2 row in the join below.
        s = s & " tb1.TUKI as tb1_TUKI"
        s = s & ",tb1.NENDO as tb1_NENDO"
        s = s & ",tb1.TCD as tb1_TCD"
        s = s & ",tb1.HCD as tb1_HCD"
        ' The list is not in numeric order (G0B159–G0B163 come before G0B139), and the result
        ' columns follow the order written here.
        s = s & ",tb1.G0B096 as tb1_G0B096"
        s = s & ",tb1.G0B097 as tb1_G0B097"
        s = s & ",tb1.G0B098 as tb1_G0B098"
        s = s & ",tb1.G0B099 as tb1_G0B099"
        s = s & ",tb1.G0B100 as tb1_G0B100"
        s = s & ",tb1.G0B101 as tb1_G0B101"
        s = s & ",tb1.G0B102 as tb1_G0B102"
        s = s & ",tb1.G0B103 as tb1_G0B103"
        s = s & ",tb1.G0B104 as tb1_G0B104"
        s = s & ",tb1.G0B105 as tb1_G0B105"
        s = s & ",tb1.G0B106 as tb1_G0B106"
        s = s & ",tb1.G0B107 as tb1_G0B107"
        s = s & ",tb1.G0B108 as tb1_G0B108"
        s = s & ",tb1.G0B109 as tb1_G0B109"
        s = s & ",tb1.G0B110 as tb1_G0B110"
        s = s & ",tb1.G0B111 as tb1_G0B111"
        s = s & ",tb1.G0B112 as tb1_G0B112"
        s = s & ",tb1.G0B113 as tb1_G0B113"
        s = s & ",tb1.G0B114 as tb1_G0B114"
        s = s & ",tb1.G0B115 as tb1_G0B115"
        s = s & ",tb1.G0B116 as tb1_G0B116"
        s = s & ",tb1.G0B117 as tb1_G0B117"
        s = s & ",tb1.G0B118 as tb1_G0B118"
        s = s & ",tb1.G0B119 as tb1_G0B119"
        s = s & ",tb1.G0B120 as tb1_G0B120"
        s = s & ",tb1.G0B121 as tb1_G0B121"
        s = s & ",tb1.G0B122 as tb1_G0B122"
        s = s & ",tb1.G0B123 as tb1_G0B123"
        s = s & ",tb1.G0B124 as tb1_G0B124"
        s = s & ",tb1.G0B125 as tb1_G0B125"
        s = s & ",tb1.G0B126 as tb1_G0B126"
        s = s & ",tb1.G0B127 as tb1_G0B127"
        s = s & ",tb1.G0B128 as tb1_G0B128"
        s = s & ",tb1.G0B129 as tb1_G0B129"
        s = s & ",tb1.G0B130 as tb1_G0B130"
        s = s & ",tb1.G0B131 as tb1_G0B131"
        s = s & ",tb1.G0B132 as tb1_G0B132"
        s = s & ",tb1.G0B133 as tb1_G0B133"
        s = s & ",tb1.G0B134 as tb1_G0B134"
        s = s & ",tb1.G0B135 as tb1_G0B135"
        s = s & ",tb1.G0B136 as tb1_G0B136"
        s = s & ",tb1.G0B137 as tb1_G0B137"
        s = s & ",tb1.G0B138 as tb1_G0B138"
        s = s & ",tb1.G0B159 as tb1_G0B159"
        s = s & ",tb1.G0B160 as tb1_G0B160"
        s = s & ",tb1.G0B161 as tb1_G0B161"
        s = s & ",tb1.G0B162 as tb1_G0B162"
        s = s & ",tb1.G0B163 as tb1_G0B163"
        s = s & ",tb1.G0B139 as tb1_G0B139"
        s = s & ",tb1.G0B140 as tb1_G0B140"
        s = s & ",tb1.G0B141 as tb1_G0B141"
        s = s & ",tb1.G0B142 as tb1_G0B142"
        s = s & ",tb1.G0B143 as tb1_G0B143"
        s = s & ",tb1.G0B144 as tb1_G0B144"
        s = s & ",tb1.G0B145 as tb1_G0B145"
        s = s & ",tb1.G0B146 as tb1_G0B146"
        ' GYB7_1 through GYB9_1 and RITU01–RITU03 are only in this query; GBS印72 selects the same
        ' tb1 block without them.
        s = s & ",tb1.GYB7_1 as tb1_GYB7_1"
        s = s & ",tb1.GYB7_2 as tb1_GYB7_2"
        s = s & ",tb1.GYB8_1 as tb1_GYB8_1"
        s = s & ",tb1.GYB8_2 as tb1_GYB8_2"
        s = s & ",tb1.GYB9_1 as tb1_GYB9_1"
        s = s & ",tb1.G0B180 as tb1_G0B180"
        s = s & ",tb1.G0B181 as tb1_G0B181"
        s = s & ",tb1.G0B182 as tb1_G0B182"
        s = s & ",tb1.RITU01 as tb1_RITU01"
        s = s & ",tb1.RITU02 as tb1_RITU02"
        s = s & ",tb1.RITU03 as tb1_RITU03"
        s = s & ",tb1.MSG101 as tb1_MSG101"
        s = s & ",tb1.MSG102 as tb1_MSG102"
        s = s & ",tb1.MSG103 as tb1_MSG103"
        ' These values come from the single GETUB02 row that matches tb1 on all four keys.
        s = s & ",tb2.G0B278 as tb2_G0B278"
        s = s & ",tb2.G0B279 as tb2_G0B279"
        s = s & ",tb2.G0B280 as tb2_G0B280"
        s = s & ",tb2.G0B281 as tb2_G0B281"
        s = s & ",tb2.G0B282 as tb2_G0B282"
        s = s & ",tb2.G0B283 as tb2_G0B283"
        s = s & ",tb2.G0B284 as tb2_G0B284"
        s = s & ",tb2.G0B285 as tb2_G0B285"
        s = s & ",tb2.G0B286 as tb2_G0B286"
        s = s & ",tb2.G0B287 as tb2_G0B287"
        s = s & ",tb2.G0B288 as tb2_G0B288"
        ' hm1.TNM and tm1.TNM share a column name, so the hm1_/tm1_ aliases are what keep them
        ' apart in the result.
        s = s & ", hm1.TNM as hm1_TNM"
        s = s & ", hm1.HNM as hm1_HNM"
        s = s & ", tm1.TNM as tm1_TNM"
        ' Uses the old code when it is positive, otherwise the current one, formatted as three
        ' digits without padding spaces. For example, oldhcd 0 and hcd 7 give '007', and oldhcd 12
        ' gives '012'. When no master row matches, both are null and the result is null.
        s = s & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        s = s & ", jm1.印刷F as jm1_印刷F"
        s = s & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' Turns the check time into a 24-hour HH:MM:SS string.
        s = s & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' Only this report selects a creator name; the GBS queries have no sm1 join.
        s = s & ", sm1.NAME as sm1_NAME"
        s = s & ", gm1.GENGO as gm1_GENGO"
        s = s & ", gm1.SDATE as gm1_SDATE"
        s = s & ", gm2.GENGO as gm2_GENGO"
        s = s & ", gm2.SDATE as gm2_SDATE"

        ' Because this is an inner join, a tb1 row with no GETUB02 row for the same TCD, HCD,
        ' NENDO and TUKI is left out of the report.
        s = s & " from GETUB0 as tb1"
        s = s & " inner join GETUB02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.NENDO =  tb2.NENDO and tb1.TUKI =  tb2.TUKI"
        s = s & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        s = s & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping by every selected column removes exact duplicates from 状況F. Rows that differ in
        ' any of those columns still each match, so one tb1 row can appear more than once. DIV='G'
        ' sits in the ON clause, so a missing status row gives nulls instead of dropping the tb1
        ' row.
        s = s & " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='G'"
        ' SCD=1 and DIV='B' are join conditions, so an insurer with no such creator row is still
        ' printed, with a null name.
        s = s & " left join 作成者マスタ as sm1 on sm1.TCD=tb1.TCD and sm1.HCD=tb1.HCD and sm1.SCD=1 and sm1.DIV='B'"
        ' The date is formatted as yyyyMMdd and compared as text, which gives the same order as
        ' comparing dates. This join does not depend on tb1, so every row gets each GENGO row
        ' whose range covers the date, or nulls if no row does.
        s = s & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' Same era lookup as gm1, but for gﾈﾝｹﾞﾂ, so the year and the month can each fall in a
        ' different era.
        s = s & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"

        ' The year and month are written into the query as quoted literals, so NENDO and TUKI are
        ' compared with the text form of these fields.
        s = s & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        s = s & " and  tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' "
        ' The prefecture number is written unquoted, so it is compared as a number.
        s = s & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' Leading zeros do not change a numeric literal, so this is HCD 1 to 887 inclusive. For
        ' integer codes it does not overlap the GBS range of 000 or above 887.
        s = s & " and  tb1.HCD between 001 and 887 "
        ' gikbn1 chooses the mode. With 0, only the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is printed; for
        ' example, 0 and 12 produce "( 0 = 0 and tb1.HCD = 12)". With 1, every insurer whose
        ' master SEL is 1 is printed. Any other value matches no rows.
        s = s & " and  (( " & gikbn1.ToString & " = 0 " & " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ") "
        ' If no master row exists for the TCD and HCD, the subquery gives null and that tb1 row is
        ' not selected.
        s = s & " or  ( " & gikbn1.ToString & "= 1 " & " and  " & " (select SEL from 保険者マスタ where " & " TCD = tb1.TCD and HCD = tb1.HCD) " & " = 1))"

        ' TCD is fixed by the filter, so in practice the rows come out in HCD order.
        s = s & " order by tb1.tcd, tb1.hcd"
        s = s & ";"


        ' PrintExec gets the report key and the finished SQL text; this method does nothing with
        ' the result rows itself.
        Try
            '印刷処理
            If PrintExec("GB0印72", s) = True Then
                rtn = True
            End If
        Catch ex As Exception
            ' The key is joined straight onto the message with no separator, and the original
            ' exception is kept as the inner exception.
            Throw New Exception("GB0印72" & ex.Message, ex)
        End Try
        '処理終了
        Return rtn

    End Function
#End Region

#Region "ＧＢＳ印刷"
    ''' <summary>
    ''' Prints the GBS印71 report for the prefecture-level rows (HCD 000 and codes above 887), using
    ''' a different tb1 column set (G0B021 onward) and tb2 columns G0B220–G0B260.
    ''' </summary>
    Public Function GBS印71_Print() As Boolean

        ' Becomes True only when PrintExec returns True.
        Dim rtn As Boolean = False

        Dim s As String = ""

        '印刷データ検索
        s = "select "
        s = s & " tb1.TUKI as tb1_TUKI"
        s = s & ",tb1.NENDO as tb1_NENDO"
        s = s & ",tb1.TCD as tb1_TCD"
        s = s & ",tb1.HCD as tb1_HCD"
        ' As in the other queries, the columns are not in numeric order; G0B205, G0B215 and G0B206
        ' sit among the lower numbers.
        s = s & ",tb1.G0B021 as tb1_G0B021"
        s = s & ",tb1.G0B022 as tb1_G0B022"
        s = s & ",tb1.G0B023 as tb1_G0B023"
        s = s & ",tb1.G0B024 as tb1_G0B024"
        s = s & ",tb1.G0B025 as tb1_G0B025"
        s = s & ",tb1.G0B026 as tb1_G0B026"
        s = s & ",tb1.G0B027 as tb1_G0B027"
        s = s & ",tb1.G0B028 as tb1_G0B028"
        s = s & ",tb1.G0B029 as tb1_G0B029"
        s = s & ",tb1.G0B030 as tb1_G0B030"
        s = s & ",tb1.G0B031 as tb1_G0B031"
        s = s & ",tb1.G0B205 as tb1_G0B205"
        s = s & ",tb1.G0B033 as tb1_G0B033"
        s = s & ",tb1.G0B215 as tb1_G0B215"
        s = s & ",tb1.G0B206 as tb1_G0B206"
        s = s & ",tb1.GYB3_2 as tb1_GYB3_2"
        s = s & ",tb1.GYB4_2 as tb1_GYB4_2"
        s = s & ",tb1.GYB5_2 as tb1_GYB5_2"
        s = s & ",tb1.GYB6_2 as tb1_GYB6_2"
        s = s & ",tb1.G0B035 as tb1_G0B035"
        s = s & ",tb1.G0B036 as tb1_G0B036"
        s = s & ",tb1.G0B037 as tb1_G0B037"
        s = s & ",tb1.G0B038 as tb1_G0B038"
        s = s & ",tb1.G0B039 as tb1_G0B039"
        s = s & ",tb1.G0B040 as tb1_G0B040"
        s = s & ",tb1.G0B041 as tb1_G0B041"
        s = s & ",tb1.G0B042 as tb1_G0B042"
        s = s & ",tb1.G0B043 as tb1_G0B043"
        s = s & ",tb1.G0B044 as tb1_G0B044"
        s = s & ",tb1.G0B071 as tb1_G0B071"
        s = s & ",tb1.G0B072 as tb1_G0B072"
        s = s & ",tb1.G0B073 as tb1_G0B073"
        s = s & ",tb1.G0B074 as tb1_G0B074"
        s = s & ",tb1.G0B075 as tb1_G0B075"
        s = s & ",tb1.G0B152 as tb1_G0B152"
        s = s & ",tb1.G0B154 as tb1_G0B154"
        s = s & ",tb1.G0B077 as tb1_G0B077"
        s = s & ",tb1.G0B078 as tb1_G0B078"
        s = s & ",tb1.G0B079 as tb1_G0B079"
        s = s & ",tb1.G0B080 as tb1_G0B080"
        s = s & ",tb1.G0B081 as tb1_G0B081"
        s = s & ",tb1.G0B082 as tb1_G0B082"
        s = s & ",tb1.G0B156 as tb1_G0B156"
        s = s & ",tb1.G0B083 as tb1_G0B083"
        s = s & ",tb1.G0B084 as tb1_G0B084"
        s = s & ",tb1.G0B085 as tb1_G0B085"
        s = s & ",tb1.G0B086 as tb1_G0B086"
        s = s & ",tb1.G0B179 as tb1_G0B179"
        s = s & ",tb1.G0B087 as tb1_G0B087"
        s = s & ",tb1.G0B088 as tb1_G0B088"
        s = s & ",tb1.G0B217 as tb1_G0B217"
        s = s & ",tb1.G0B090 as tb1_G0B090"
        s = s & ",tb1.G0B091 as tb1_G0B091"
        s = s & ",tb1.G0B092 as tb1_G0B092"
        s = s & ",tb1.G0B093 as tb1_G0B093"
        s = s & ",tb1.G0B094 as tb1_G0B094"
        s = s & ",tb1.G0B095 as tb1_G0B095"
        s = s & ",tb1.G0B174 as tb1_G0B174"
        s = s & ",tb1.G0B175 as tb1_G0B175"
        s = s & ",tb1.G0B176 as tb1_G0B176"
        s = s & ",tb1.G0B177 as tb1_G0B177"
        s = s & ",tb1.G0B186 as tb1_G0B186"
        s = s & ",tb1.G0B187 as tb1_G0B187"
        s = s & ",tb1.G0B188 as tb1_G0B188"
        s = s & ",tb1.G0B189 as tb1_G0B189"
        s = s & ",tb1.G0B190 as tb1_G0B190"
        s = s & ",tb1.G0B191 as tb1_G0B191"
        s = s & ",tb1.G0B192 as tb1_G0B192"
        s = s & ",tb1.G0B193 as tb1_G0B193"
        s = s & ",tb1.G0B194 as tb1_G0B194"
        s = s & ",tb1.G0B195 as tb1_G0B195"
        s = s & ",tb1.G0B210 as tb1_G0B210"
        s = s & ",tb1.G0B211 as tb1_G0B211"
        s = s & ",tb1.G0B200 as tb1_G0B200"
        s = s & ",tb1.G0B201 as tb1_G0B201"
        s = s & ",tb1.G0B185 as tb1_G0B185"
        s = s & ",tb1.G0B207 as tb1_G0B207"
        s = s & ",tb1.G0B208 as tb1_G0B208"
        s = s & ",tb1.G0B209 as tb1_G0B209"
        s = s & ",tb1.G0B212 as tb1_G0B212"
        s = s & ",tb1.G0B213 as tb1_G0B213"
        s = s & ",tb1.G0B214 as tb1_G0B214"
        s = s & ",tb1.G0B216 as tb1_G0B216"
        s = s & ",tb1.G0B218 as tb1_G0B218"
        s = s & ",tb1.G0B219 as tb1_G0B219"
        s = s & ",tb1.MSG101 as tb1_MSG101"
        s = s & ",tb1.MSG102 as tb1_MSG102"
        s = s & ",tb1.MSG103 as tb1_MSG103"
        ' tb2 again comes from the GETUB02 row that matches all four keys; G0B228 and G0B229 are
        ' placed among the G0B240s.
        s = s & ",tb2.G0B220 as tb2_G0B220"
        s = s & ",tb2.G0B221 as tb2_G0B221"
        s = s & ",tb2.G0B222 as tb2_G0B222"
        s = s & ",tb2.G0B223 as tb2_G0B223"
        s = s & ",tb2.G0B224 as tb2_G0B224"
        s = s & ",tb2.G0B225 as tb2_G0B225"
        s = s & ",tb2.G0B226 as tb2_G0B226"
        s = s & ",tb2.G0B231 as tb2_G0B231"
        s = s & ",tb2.G0B232 as tb2_G0B232"
        s = s & ",tb2.G0B233 as tb2_G0B233"
        s = s & ",tb2.G0B234 as tb2_G0B234"
        s = s & ",tb2.G0B235 as tb2_G0B235"
        s = s & ",tb2.G0B236 as tb2_G0B236"
        s = s & ",tb2.G0B237 as tb2_G0B237"
        s = s & ",tb2.G0B238 as tb2_G0B238"
        s = s & ",tb2.G0B239 as tb2_G0B239"
        s = s & ",tb2.G0B240 as tb2_G0B240"
        s = s & ",tb2.G0B241 as tb2_G0B241"
        s = s & ",tb2.G0B242 as tb2_G0B242"
        s = s & ",tb2.G0B228 as tb2_G0B228"
        s = s & ",tb2.G0B243 as tb2_G0B243"
        s = s & ",tb2.G0B229 as tb2_G0B229"
        s = s & ",tb2.G0B244 as tb2_G0B244"
        s = s & ",tb2.G0B246 as tb2_G0B246"
        s = s & ",tb2.G0B247 as tb2_G0B247"
        s = s & ",tb2.G0B248 as tb2_G0B248"
        s = s & ",tb2.G0B249 as tb2_G0B249"
        s = s & ",tb2.G0B250 as tb2_G0B250"
        s = s & ",tb2.G0B251 as tb2_G0B251"
        s = s & ",tb2.G0B252 as tb2_G0B252"
        s = s & ",tb2.G0B253 as tb2_G0B253"
        s = s & ",tb2.G0B254 as tb2_G0B254"
        s = s & ",tb2.G0B255 as tb2_G0B255"
        s = s & ",tb2.G0B256 as tb2_G0B256"
        s = s & ",tb2.G0B257 as tb2_G0B257"
        s = s & ",tb2.G0B258 as tb2_G0B258"
        s = s & ",tb2.G0B259 as tb2_G0B259"
        s = s & ",tb2.G0B260 as tb2_G0B260"
        ' Same insurer, prefecture, code and status columns as GB0印72, with no creator name.
        s = s & ", hm1.TNM as hm1_TNM"
        s = s & ", hm1.HNM as hm1_HNM"
        s = s & ", tm1.TNM as tm1_TNM"
        s = s & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        s = s & ", jm1.印刷F as jm1_印刷F"
        s = s & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        s = s & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        s = s & ", gm1.GENGO as gm1_GENGO"
        s = s & ", gm1.SDATE as gm1_SDATE"
        s = s & ", gm2.GENGO as gm2_GENGO"
        s = s & ", gm2.SDATE as gm2_SDATE"

        s = s & " from GETUB0 as tb1"
        s = s & " inner join GETUB02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.NENDO =  tb2.NENDO and tb1.TUKI =  tb2.TUKI"
        s = s & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        s = s & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Status is read from 状況県F at HCD 000 whatever the row's own HCD, so rows above 887 show
        ' the prefecture-level status.
        s = s & " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='G'"
        ' Era lookups work the same way as in GB0印72: yyyyMMdd text compared against SDATE and
        ' EDATE, with no link to tb1.
        s = s & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        s = s & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"

        s = s & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        s = s & " and  tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' "
        s = s & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' This restricts the report to HCD 000 and codes above 887. In mode 0 with a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' between 1 and 887, no row passes both this line and the next.
        s = s & " and  (tb1.HCD = 000 or tb1.HCD>887) "
        s = s & " and  (( " & gikbn1.ToString & " = 0 " & " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ") "
        ' In mode 1, only rows whose master SEL is 1 are kept; a missing master row gives null and
        ' the row is excluded.
        s = s & " or  ( " & gikbn1.ToString & "= 1 " & " and  " & " (select SEL from 保険者マスタ where " & " TCD = tb1.TCD and HCD = tb1.HCD) " & " = 1))"

        ' Rows are printed in HCD order within the fixed prefecture.
        s = s & " order by tb1.tcd, tb1.hcd"
        s = s & ";"


        Try
            '印刷処理
            If PrintExec("GBS印71", s) = True Then
                rtn = True
            End If
        Catch ex As Exception
            ' The key "GBS印71" is put in front of the message, and the cause is kept as the inner
            ' exception.
            Throw New Exception("GBS印71" & ex.Message, ex)
        End Try
        '処理終了
        Return rtn

    End Function
#End Region

    ''' <summary>
    ''' Prints GBS印72: the same HCD range, status join and era joins as GBS印71, but with the G0B096
    ''' column block used by GB0印72, without its GYB and RITU columns.
    ''' </summary>
    Public Function GBS印72_Print() As Boolean

        ' Becomes True only when PrintExec returns True.
        Dim rtn As Boolean = False

        Dim s As String = ""

        '印刷データ検索
        s = "select "
        s = s & " tb1.TUKI as tb1_TUKI"
        s = s & ",tb1.NENDO as tb1_NENDO"
        s = s & ",tb1.TCD as tb1_TCD"
        s = s & ",tb1.HCD as tb1_HCD"
        ' G0B159–G0B163 come before G0B139 here as well, matching the order in GB0印72.
        s = s & ",tb1.G0B096 as tb1_G0B096"
        s = s & ",tb1.G0B097 as tb1_G0B097"
        s = s & ",tb1.G0B098 as tb1_G0B098"
        s = s & ",tb1.G0B099 as tb1_G0B099"
        s = s & ",tb1.G0B100 as tb1_G0B100"
        s = s & ",tb1.G0B101 as tb1_G0B101"
        s = s & ",tb1.G0B102 as tb1_G0B102"
        s = s & ",tb1.G0B103 as tb1_G0B103"
        s = s & ",tb1.G0B104 as tb1_G0B104"
        s = s & ",tb1.G0B105 as tb1_G0B105"
        s = s & ",tb1.G0B106 as tb1_G0B106"
        s = s & ",tb1.G0B107 as tb1_G0B107"
        s = s & ",tb1.G0B108 as tb1_G0B108"
        s = s & ",tb1.G0B109 as tb1_G0B109"
        s = s & ",tb1.G0B110 as tb1_G0B110"
        s = s & ",tb1.G0B111 as tb1_G0B111"
        s = s & ",tb1.G0B112 as tb1_G0B112"
        s = s & ",tb1.G0B113 as tb1_G0B113"
        s = s & ",tb1.G0B114 as tb1_G0B114"
        s = s & ",tb1.G0B115 as tb1_G0B115"
        s = s & ",tb1.G0B116 as tb1_G0B116"
        s = s & ",tb1.G0B117 as tb1_G0B117"
        s = s & ",tb1.G0B118 as tb1_G0B118"
        s = s & ",tb1.G0B119 as tb1_G0B119"
        s = s & ",tb1.G0B120 as tb1_G0B120"
        s = s & ",tb1.G0B121 as tb1_G0B121"
        s = s & ",tb1.G0B122 as tb1_G0B122"
        s = s & ",tb1.G0B123 as tb1_G0B123"
        s = s & ",tb1.G0B124 as tb1_G0B124"
        s = s & ",tb1.G0B125 as tb1_G0B125"
        s = s & ",tb1.G0B126 as tb1_G0B126"
        s = s & ",tb1.G0B127 as tb1_G0B127"
        s = s & ",tb1.G0B128 as tb1_G0B128"
        s = s & ",tb1.G0B129 as tb1_G0B129"
        s = s & ",tb1.G0B130 as tb1_G0B130"
        s = s & ",tb1.G0B131 as tb1_G0B131"
        s = s & ",tb1.G0B132 as tb1_G0B132"
        s = s & ",tb1.G0B133 as tb1_G0B133"
        s = s & ",tb1.G0B134 as tb1_G0B134"
        s = s & ",tb1.G0B135 as tb1_G0B135"
        s = s & ",tb1.G0B136 as tb1_G0B136"
        s = s & ",tb1.G0B137 as tb1_G0B137"
        s = s & ",tb1.G0B138 as tb1_G0B138"
        s = s & ",tb1.G0B159 as tb1_G0B159"
        s = s & ",tb1.G0B160 as tb1_G0B160"
        s = s & ",tb1.G0B161 as tb1_G0B161"
        s = s & ",tb1.G0B162 as tb1_G0B162"
        s = s & ",tb1.G0B163 as tb1_G0B163"
        s = s & ",tb1.G0B139 as tb1_G0B139"
        s = s & ",tb1.G0B140 as tb1_G0B140"
        s = s & ",tb1.G0B141 as tb1_G0B141"
        s = s & ",tb1.G0B142 as tb1_G0B142"
        s = s & ",tb1.G0B143 as tb1_G0B143"
        s = s & ",tb1.G0B144 as tb1_G0B144"
        s = s & ",tb1.G0B145 as tb1_G0B145"
        s = s & ",tb1.G0B146 as tb1_G0B146"
        ' G0B180–G0B182 and the three MSG columns follow, and the tb2 block is the same
        ' G0B278–G0B288 set as in GB0印72.
        s = s & ",tb1.G0B180 as tb1_G0B180"
        s = s & ",tb1.G0B181 as tb1_G0B181"
        s = s & ",tb1.G0B182 as tb1_G0B182"
        s = s & ",tb1.MSG101 as tb1_MSG101"
        s = s & ",tb1.MSG102 as tb1_MSG102"
        s = s & ",tb1.MSG103 as tb1_MSG103"
        s = s & ",tb2.G0B278 as tb2_G0B278"
        s = s & ",tb2.G0B279 as tb2_G0B279"
        s = s & ",tb2.G0B280 as tb2_G0B280"
        s = s & ",tb2.G0B281 as tb2_G0B281"
        s = s & ",tb2.G0B282 as tb2_G0B282"
        s = s & ",tb2.G0B283 as tb2_G0B283"
        s = s & ",tb2.G0B284 as tb2_G0B284"
        s = s & ",tb2.G0B285 as tb2_G0B285"
        s = s & ",tb2.G0B286 as tb2_G0B286"
        s = s & ",tb2.G0B287 as tb2_G0B287"
        s = s & ",tb2.G0B288 as tb2_G0B288"
        ' This query has no sm1 join, so no creator name is selected.
        s = s & ", hm1.TNM as hm1_TNM"
        s = s & ", hm1.HNM as hm1_HNM"
        s = s & ", tm1.TNM as tm1_TNM"
        s = s & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        s = s & ", jm1.印刷F as jm1_印刷F"
        s = s & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        s = s & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        s = s & ", gm1.GENGO as gm1_GENGO"
        s = s & ", gm1.SDATE as gm1_SDATE"
        s = s & ", gm2.GENGO as gm2_GENGO"
        s = s & ", gm2.SDATE as gm2_SDATE"

        s = s & " from GETUB0 as tb1"
        s = s & " inner join GETUB02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.NENDO =  tb2.NENDO and tb1.TUKI =  tb2.TUKI"
        s = s & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        s = s & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' As in GBS印71, the status row is always the one at HCD 000 in 状況県F.
        s = s & " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='G'"
        s = s & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        s = s & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"

        s = s & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        s = s & " and  tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' "
        s = s & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' HCD 000 or above 887, the complement of the 1 to 887 range used by GB0印72.
        s = s & " and  (tb1.HCD = 000 or tb1.HCD>887) "
        ' Same gikbn1 switch as the other two methods; any value other than 0 or 1 selects
        ' nothing.
        s = s & " and  (( " & gikbn1.ToString & " = 0 " & " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ") "
        s = s & " or  ( " & gikbn1.ToString & "= 1 " & " and  " & " (select SEL from 保険者マスタ where " & " TCD = tb1.TCD and HCD = tb1.HCD) " & " = 1))"

        s = s & " order by tb1.tcd, tb1.hcd"
        s = s & ";"


        ' The report key passed to PrintExec is the same text used in the error prefix below.
        Try
            '印刷処理
            If PrintExec("GBS印72", s) = True Then
                rtn = True
            End If
        Catch ex As Exception
            ' The key "GBS印72" is put in front of the message, and the original exception is kept
            ' as the inner exception.
            Throw New Exception("GBS印72" & ex.Message, ex)
        End Try
        '処理終了
        Return rtn

    End Function


End Class
