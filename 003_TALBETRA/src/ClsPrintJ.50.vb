' Builds one SQL select per report and passes it, with the report name, to PrintExec. Each
' function returns True only when PrintExec returns True. All three share one query shape: data
' columns from a single source table (JISNC13, JISNC2 or JISNG), four literal columns from
' cm.GetWareki, name columns from the insurer and prefecture masters, status columns from 状況F,
' three GENGO lookups and a shifted month stuki. The query is filtered by gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gikbn1, which must hold the wanted selection before a call.
' Every value is spliced into the SQL text as a literal. Option Strict Off permits the implicit
' conversions used here: the Object from IIf to Date, and Date values concatenated into strings.
Option Strict Off
Option Explicit On
Imports System.Web.UI

Imports System.Drawing.Printing

Partial Public Class ClsPrintJ
    Inherits Page

    '印刷データの取得（TALRORA13印）
    Public Function TALRORA13印_Print() As Boolean

        ' The result starts as False and stays False when PrintExec returns False; an exception is
        ' never turned into a False return but is rethrown by the Catch below.
        TALRORA13印_Print = False

        ' The SQL text is built entirely before the Try, so an exception raised while building it
        ' (for example inside cm.GetWareki) reaches the caller without the report-name prefix
        ' added in the Catch.
        Dim WW_SQLtext As String = ""
        WW_SQLtext = "select "
        ' After the three key columns come 168 data columns: seven blocks J1 to J7, each with
        ' eight groups of three columns.
        WW_SQLtext += " tb1.NENDO as tb1_NENDO"
        WW_SQLtext += ",tb1.TCD as tb1_TCD"
        WW_SQLtext += ",tb1.HCD as tb1_HCD"
        WW_SQLtext += ",tb1.J1011 as tb1_J1011"
        WW_SQLtext += ",tb1.J1012 as tb1_J1012"
        WW_SQLtext += ",tb1.J1013 as tb1_J1013"
        WW_SQLtext += ",tb1.J1021 as tb1_J1021"
        WW_SQLtext += ",tb1.J1022 as tb1_J1022"
        WW_SQLtext += ",tb1.J1023 as tb1_J1023"
        WW_SQLtext += ",tb1.J1031 as tb1_J1031"
        WW_SQLtext += ",tb1.J1032 as tb1_J1032"
        WW_SQLtext += ",tb1.J1033 as tb1_J1033"
        WW_SQLtext += ",tb1.J1041 as tb1_J1041"
        WW_SQLtext += ",tb1.J1042 as tb1_J1042"
        WW_SQLtext += ",tb1.J1043 as tb1_J1043"
        WW_SQLtext += ",tb1.J1051 as tb1_J1051"
        WW_SQLtext += ",tb1.J1052 as tb1_J1052"
        WW_SQLtext += ",tb1.J1053 as tb1_J1053"
        WW_SQLtext += ",tb1.J1061 as tb1_J1061"
        WW_SQLtext += ",tb1.J1062 as tb1_J1062"
        WW_SQLtext += ",tb1.J1063 as tb1_J1063"
        WW_SQLtext += ",tb1.J1071 as tb1_J1071"
        WW_SQLtext += ",tb1.J1072 as tb1_J1072"
        WW_SQLtext += ",tb1.J1073 as tb1_J1073"
        WW_SQLtext += ",tb1.J1081 as tb1_J1081"
        WW_SQLtext += ",tb1.J1082 as tb1_J1082"
        WW_SQLtext += ",tb1.J1083 as tb1_J1083"
        WW_SQLtext += ",tb1.J2011 as tb1_J2011"
        WW_SQLtext += ",tb1.J2012 as tb1_J2012"
        WW_SQLtext += ",tb1.J2013 as tb1_J2013"
        WW_SQLtext += ",tb1.J2021 as tb1_J2021"
        WW_SQLtext += ",tb1.J2022 as tb1_J2022"
        WW_SQLtext += ",tb1.J2023 as tb1_J2023"
        WW_SQLtext += ",tb1.J2031 as tb1_J2031"
        WW_SQLtext += ",tb1.J2032 as tb1_J2032"
        WW_SQLtext += ",tb1.J2033 as tb1_J2033"
        WW_SQLtext += ",tb1.J2041 as tb1_J2041"
        WW_SQLtext += ",tb1.J2042 as tb1_J2042"
        WW_SQLtext += ",tb1.J2043 as tb1_J2043"
        WW_SQLtext += ",tb1.J2051 as tb1_J2051"
        WW_SQLtext += ",tb1.J2052 as tb1_J2052"
        WW_SQLtext += ",tb1.J2053 as tb1_J2053"
        WW_SQLtext += ",tb1.J2061 as tb1_J2061"
        WW_SQLtext += ",tb1.J2062 as tb1_J2062"
        WW_SQLtext += ",tb1.J2063 as tb1_J2063"
        WW_SQLtext += ",tb1.J2071 as tb1_J2071"
        WW_SQLtext += ",tb1.J2072 as tb1_J2072"
        WW_SQLtext += ",tb1.J2073 as tb1_J2073"
        WW_SQLtext += ",tb1.J2081 as tb1_J2081"
        WW_SQLtext += ",tb1.J2082 as tb1_J2082"
        WW_SQLtext += ",tb1.J2083 as tb1_J2083"
        WW_SQLtext += ",tb1.J3011 as tb1_J3011"
        WW_SQLtext += ",tb1.J3012 as tb1_J3012"
        WW_SQLtext += ",tb1.J3013 as tb1_J3013"
        WW_SQLtext += ",tb1.J3021 as tb1_J3021"
        WW_SQLtext += ",tb1.J3022 as tb1_J3022"
        WW_SQLtext += ",tb1.J3023 as tb1_J3023"
        WW_SQLtext += ",tb1.J3031 as tb1_J3031"
        WW_SQLtext += ",tb1.J3032 as tb1_J3032"
        WW_SQLtext += ",tb1.J3033 as tb1_J3033"
        WW_SQLtext += ",tb1.J3041 as tb1_J3041"
        WW_SQLtext += ",tb1.J3042 as tb1_J3042"
        WW_SQLtext += ",tb1.J3043 as tb1_J3043"
        WW_SQLtext += ",tb1.J3051 as tb1_J3051"
        WW_SQLtext += ",tb1.J3052 as tb1_J3052"
        WW_SQLtext += ",tb1.J3053 as tb1_J3053"
        WW_SQLtext += ",tb1.J3061 as tb1_J3061"
        WW_SQLtext += ",tb1.J3062 as tb1_J3062"
        WW_SQLtext += ",tb1.J3063 as tb1_J3063"
        WW_SQLtext += ",tb1.J3071 as tb1_J3071"
        WW_SQLtext += ",tb1.J3072 as tb1_J3072"
        WW_SQLtext += ",tb1.J3073 as tb1_J3073"
        WW_SQLtext += ",tb1.J3081 as tb1_J3081"
        WW_SQLtext += ",tb1.J3082 as tb1_J3082"
        WW_SQLtext += ",tb1.J3083 as tb1_J3083"
        WW_SQLtext += ",tb1.J4011 as tb1_J4011"
        WW_SQLtext += ",tb1.J4012 as tb1_J4012"
        WW_SQLtext += ",tb1.J4013 as tb1_J4013"
        WW_SQLtext += ",tb1.J4021 as tb1_J4021"
        WW_SQLtext += ",tb1.J4022 as tb1_J4022"
        WW_SQLtext += ",tb1.J4023 as tb1_J4023"
        WW_SQLtext += ",tb1.J4031 as tb1_J4031"
        WW_SQLtext += ",tb1.J4032 as tb1_J4032"
        WW_SQLtext += ",tb1.J4033 as tb1_J4033"
        WW_SQLtext += ",tb1.J4041 as tb1_J4041"
        WW_SQLtext += ",tb1.J4042 as tb1_J4042"
        WW_SQLtext += ",tb1.J4043 as tb1_J4043"
        WW_SQLtext += ",tb1.J4051 as tb1_J4051"
        WW_SQLtext += ",tb1.J4052 as tb1_J4052"
        WW_SQLtext += ",tb1.J4053 as tb1_J4053"
        WW_SQLtext += ",tb1.J4061 as tb1_J4061"
        WW_SQLtext += ",tb1.J4062 as tb1_J4062"
        WW_SQLtext += ",tb1.J4063 as tb1_J4063"
        WW_SQLtext += ",tb1.J4071 as tb1_J4071"
        WW_SQLtext += ",tb1.J4072 as tb1_J4072"
        WW_SQLtext += ",tb1.J4073 as tb1_J4073"
        WW_SQLtext += ",tb1.J4081 as tb1_J4081"
        WW_SQLtext += ",tb1.J4082 as tb1_J4082"
        WW_SQLtext += ",tb1.J4083 as tb1_J4083"
        WW_SQLtext += ",tb1.J5011 as tb1_J5011"
        WW_SQLtext += ",tb1.J5012 as tb1_J5012"
        WW_SQLtext += ",tb1.J5013 as tb1_J5013"
        WW_SQLtext += ",tb1.J5021 as tb1_J5021"
        WW_SQLtext += ",tb1.J5022 as tb1_J5022"
        WW_SQLtext += ",tb1.J5023 as tb1_J5023"
        WW_SQLtext += ",tb1.J5031 as tb1_J5031"
        WW_SQLtext += ",tb1.J5032 as tb1_J5032"
        WW_SQLtext += ",tb1.J5033 as tb1_J5033"
        WW_SQLtext += ",tb1.J5041 as tb1_J5041"
        WW_SQLtext += ",tb1.J5042 as tb1_J5042"
        WW_SQLtext += ",tb1.J5043 as tb1_J5043"
        WW_SQLtext += ",tb1.J5051 as tb1_J5051"
        WW_SQLtext += ",tb1.J5052 as tb1_J5052"
        WW_SQLtext += ",tb1.J5053 as tb1_J5053"
        WW_SQLtext += ",tb1.J5061 as tb1_J5061"
        WW_SQLtext += ",tb1.J5062 as tb1_J5062"
        WW_SQLtext += ",tb1.J5063 as tb1_J5063"
        WW_SQLtext += ",tb1.J5071 as tb1_J5071"
        WW_SQLtext += ",tb1.J5072 as tb1_J5072"
        WW_SQLtext += ",tb1.J5073 as tb1_J5073"
        WW_SQLtext += ",tb1.J5081 as tb1_J5081"
        WW_SQLtext += ",tb1.J5082 as tb1_J5082"
        WW_SQLtext += ",tb1.J5083 as tb1_J5083"
        WW_SQLtext += ",tb1.J6011 as tb1_J6011"
        WW_SQLtext += ",tb1.J6012 as tb1_J6012"
        WW_SQLtext += ",tb1.J6013 as tb1_J6013"
        WW_SQLtext += ",tb1.J6021 as tb1_J6021"
        WW_SQLtext += ",tb1.J6022 as tb1_J6022"
        WW_SQLtext += ",tb1.J6023 as tb1_J6023"
        WW_SQLtext += ",tb1.J6031 as tb1_J6031"
        WW_SQLtext += ",tb1.J6032 as tb1_J6032"
        WW_SQLtext += ",tb1.J6033 as tb1_J6033"
        WW_SQLtext += ",tb1.J6041 as tb1_J6041"
        WW_SQLtext += ",tb1.J6042 as tb1_J6042"
        WW_SQLtext += ",tb1.J6043 as tb1_J6043"
        WW_SQLtext += ",tb1.J6051 as tb1_J6051"
        WW_SQLtext += ",tb1.J6052 as tb1_J6052"
        WW_SQLtext += ",tb1.J6053 as tb1_J6053"
        WW_SQLtext += ",tb1.J6061 as tb1_J6061"
        WW_SQLtext += ",tb1.J6062 as tb1_J6062"
        WW_SQLtext += ",tb1.J6063 as tb1_J6063"
        WW_SQLtext += ",tb1.J6071 as tb1_J6071"
        WW_SQLtext += ",tb1.J6072 as tb1_J6072"
        WW_SQLtext += ",tb1.J6073 as tb1_J6073"
        WW_SQLtext += ",tb1.J6081 as tb1_J6081"
        WW_SQLtext += ",tb1.J6082 as tb1_J6082"
        WW_SQLtext += ",tb1.J6083 as tb1_J6083"
        ' The J7 block is listed out of numeric order. Each alias repeats its column name, so the
        ' order changes only the column positions in the result set, not the names.
        WW_SQLtext += ",tb1.J7021 as tb1_J7021"
        WW_SQLtext += ",tb1.J7011 as tb1_J7011"
        WW_SQLtext += ",tb1.J7031 as tb1_J7031"
        WW_SQLtext += ",tb1.J7041 as tb1_J7041"
        WW_SQLtext += ",tb1.J7051 as tb1_J7051"
        WW_SQLtext += ",tb1.J7061 as tb1_J7061"
        WW_SQLtext += ",tb1.J7071 as tb1_J7071"
        WW_SQLtext += ",tb1.J7081 as tb1_J7081"
        WW_SQLtext += ",tb1.J7082 as tb1_J7082"
        WW_SQLtext += ",tb1.J7072 as tb1_J7072"
        WW_SQLtext += ",tb1.J7062 as tb1_J7062"
        WW_SQLtext += ",tb1.J7052 as tb1_J7052"
        WW_SQLtext += ",tb1.J7042 as tb1_J7042"
        WW_SQLtext += ",tb1.J7032 as tb1_J7032"
        WW_SQLtext += ",tb1.J7022 as tb1_J7022"
        WW_SQLtext += ",tb1.J7012 as tb1_J7012"
        WW_SQLtext += ",tb1.J7013 as tb1_J7013"
        WW_SQLtext += ",tb1.J7023 as tb1_J7023"
        WW_SQLtext += ",tb1.J7033 as tb1_J7033"
        WW_SQLtext += ",tb1.J7053 as tb1_J7053"
        WW_SQLtext += ",tb1.J7043 as tb1_J7043"
        WW_SQLtext += ",tb1.J7063 as tb1_J7063"
        WW_SQLtext += ",tb1.J7073 as tb1_J7073"
        WW_SQLtext += ",tb1.J7083 as tb1_J7083"
        ' Four values are computed once in .NET for gﾈﾝﾄﾞ shifted by -2, -1, 0 and +1 years, with
        ' spaces removed, then embedded as quoted literals. Every result row therefore carries the
        ' same four values; for example, Wareki02 is for two years before gﾈﾝﾄﾞ and Wareki1 for
        ' one year after.
        WW_SQLtext += ",'" + cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki02"
        WW_SQLtext += ",'" + cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki01"
        WW_SQLtext += ",'" + cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") + "' as Wareki"
        WW_SQLtext += ",'" + cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki1"
        WW_SQLtext += ", hm1.TNM as hm1_TNM"
        WW_SQLtext += ", hm1.HNM as hm1_HNM"
        WW_SQLtext += ", tm1.TNM as tm1_TNM"
        ' When the master row has oldhcd above zero, that number is shown instead of hcd,
        ' zero-padded to three digits by 'FM000'. For example, oldhcd 12 gives '012', and oldhcd 0
        ' with hcd 7 gives '007'. With no master row both are null, so the else branch yields
        ' null.
        WW_SQLtext += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ' These three columns are null for rows that have no matching 状況F entry with DIV 'J'.
        WW_SQLtext += ", jm1.印刷F as jm1_印刷F"
        WW_SQLtext += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The time is rendered in 24-hour form, so an afternoon check time appears as, say,
        ' 14:05:09 rather than with an AM/PM marker.
        WW_SQLtext += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' gm1 holds the GENGO row covering gﾈﾝﾄﾞ, gm2 the row covering gﾈﾝｹﾞﾂ, and gm3 the row
        ' covering the shifted month w_stuki.
        WW_SQLtext += ", gm1.GENGO as gm1_GENGO"
        WW_SQLtext += ", gm1.SDATE as gm1_SDATE"
        WW_SQLtext += ", gm2.GENGO as gm2_GENGO"
        WW_SQLtext += ", gm2.SDATE as gm2_SDATE"
        WW_SQLtext += ", gm3.GENGO as gm3_GENGO"
        WW_SQLtext += ", gm3.SDATE as gm3_SDATE"
        ' And binds tighter than Or, so insurer numbers 1 to 299, 0 and 999 move gﾈﾝｹﾞﾂ back three
        ' months and every other number moves it back two. For example, with gﾈﾝｹﾞﾂ in month 5,
        ' insurer 150 gives month 2 and insurer 300 gives month 3. IIf evaluates both DateAdd
        ' calls, which is harmless here. DateAdd clamps the day, so day 31 moved into a 30-day
        ' month becomes day 30.
        Dim w_stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' Here w_stuki is converted to text implicitly, so this literal follows the default
        ' date-to-string conversion, whereas the gm3 join uses the yyyyMMdd form of the same date.
        WW_SQLtext += ",'" + w_stuki + "' as stuki"

        WW_SQLtext += " from JISNC13 as tb1"

        ' Left joins keep every tb1 row even without a master row; the master name columns are
        ' then null.
        WW_SQLtext += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"

        WW_SQLtext += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' Grouping by every selected column acts as a DISTINCT, folding exact duplicate 状況F rows
        ' into one. Rows that differ in any of these columns still join separately and repeat the
        ' tb1 row. Because DIV='J' sits in the join condition rather than the where clause, tb1
        ' rows without a DIV 'J' entry stay in the result.
        WW_SQLtext += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' The GENGO joins have no link to tb1; each one only picks GENGO rows whose SDATE to EDATE
        ' range contains an eight-digit yyyyMMdd literal. No match leaves that alias null, and
        ' more than one match multiplies every result row.
        WW_SQLtext += " left join GENGO as gm1 on gm1.SDATE <= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "' AND gm1.EDATE >= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "'"
        WW_SQLtext += " left join GENGO as gm2 on gm2.SDATE <= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "' AND gm2.EDATE >= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "'"
        WW_SQLtext += " left join GENGO as gm3 on gm3.SDATE <= '" + w_stuki.ToString("yyyyMMdd") + "' AND gm3.EDATE >= '" + w_stuki.ToString("yyyyMMdd") + "'"

        ' The NENDO literal comes from the implicit string conversion of gﾈﾝﾄﾞ, not from the
        ' yyyyMMdd format used in the joins.
        WW_SQLtext += "  where tb1.NENDO =  '" + gﾈﾝﾄﾞ + "' "
        WW_SQLtext += " and  tb1.TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() + " "
        ' Because gikbn1 is inlined as a number, one branch becomes constant false. With gikbn1 =
        ' 0 only the insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is selected; with 1, every insurer whose master SEL is
        ' 1; with any other value, no rows. gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ still drives w_stuki even when gikbn1 =
        ' 1.
        WW_SQLtext += " and  ((tb1.HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + " "
        WW_SQLtext += " and   " + gikbn1.ToString() + " = 0) "
        ' The scalar subquery must return at most one master row per TCD and HCD, or the database
        ' raises an error. If there is no master row, the comparison is null and the row is
        ' excluded.
        WW_SQLtext += " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 "
        WW_SQLtext += " and   " + gikbn1.ToString() + "= 1)) "
        ' The leading zeros are ignored because these are numeric literals, so the range is 1 to
        ' 887. With gikbn1 = 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, for example, no row qualifies.
        WW_SQLtext += " and  tb1.HCD between 001 and 887"
        ' Rows are sorted by the stored HCD, not by the displayed hm1_hcd, so insurers shown under
        ' an oldhcd can appear out of that code's order.
        WW_SQLtext += " order by tb1.hcd"
        WW_SQLtext += ";"

        Try
            ' Only a True return from PrintExec sets the result to True; any other return leaves
            ' False.
            If PrintExec("TALRORA13印", WW_SQLtext) = True Then
                TALRORA13印_Print = True
            End If
            Exit Function
        Catch ex As Exception
            ' The report name is prefixed to the message with no separator, and the original
            ' exception is kept as the inner exception for its stack trace.
            Throw New Exception("TALRORA13印" & ex.Message, ex)
        End Try

    End Function


    '印刷データの取得（TALRORA2印）
    Public Function TALRORA2印_Print() As Boolean

        ' As in TALRORA13印_Print, the result stays False unless PrintExec succeeds.
        TALRORA2印_Print = False

        Dim WW_SQLtext As String = ""
        WW_SQLtext = "select "
        WW_SQLtext += " tb1.NENDO as tb1_NENDO"
        WW_SQLtext += ",tb1.TCD as tb1_TCD"
        WW_SQLtext += ",tb1.HCD as tb1_HCD"
        ' This report uses 25 data columns: groups J003x to J005x are listed before J001x and
        ' J002x, five columns per group.
        WW_SQLtext += ",tb1.J0031 as tb1_J0031"
        WW_SQLtext += ",tb1.J0032 as tb1_J0032"
        WW_SQLtext += ",tb1.J0033 as tb1_J0033"
        WW_SQLtext += ",tb1.J0034 as tb1_J0034"
        WW_SQLtext += ",tb1.J0035 as tb1_J0035"
        WW_SQLtext += ",tb1.J0041 as tb1_J0041"
        WW_SQLtext += ",tb1.J0042 as tb1_J0042"
        WW_SQLtext += ",tb1.J0043 as tb1_J0043"
        WW_SQLtext += ",tb1.J0044 as tb1_J0044"
        WW_SQLtext += ",tb1.J0045 as tb1_J0045"
        WW_SQLtext += ",tb1.J0051 as tb1_J0051"
        WW_SQLtext += ",tb1.J0052 as tb1_J0052"
        WW_SQLtext += ",tb1.J0053 as tb1_J0053"
        WW_SQLtext += ",tb1.J0054 as tb1_J0054"
        WW_SQLtext += ",tb1.J0055 as tb1_J0055"
        WW_SQLtext += ",tb1.J0011 as tb1_J0011"
        WW_SQLtext += ",tb1.J0012 as tb1_J0012"
        WW_SQLtext += ",tb1.J0013 as tb1_J0013"
        WW_SQLtext += ",tb1.J0014 as tb1_J0014"
        WW_SQLtext += ",tb1.J0015 as tb1_J0015"
        WW_SQLtext += ",tb1.J0021 as tb1_J0021"
        WW_SQLtext += ",tb1.J0022 as tb1_J0022"
        WW_SQLtext += ",tb1.J0023 as tb1_J0023"
        WW_SQLtext += ",tb1.J0024 as tb1_J0024"
        WW_SQLtext += ",tb1.J0025 as tb1_J0025"
        WW_SQLtext += ",'" + cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki02"
        WW_SQLtext += ",'" + cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki01"
        WW_SQLtext += ",'" + cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") + "' as Wareki"
        WW_SQLtext += ",'" + cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki1"
        WW_SQLtext += ", hm1.TNM as hm1_TNM"
        WW_SQLtext += ", hm1.HNM as hm1_HNM"
        WW_SQLtext += ", tm1.TNM as tm1_TNM"
        WW_SQLtext += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        WW_SQLtext += ", jm1.印刷F as jm1_印刷F"
        WW_SQLtext += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        WW_SQLtext += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        WW_SQLtext += ", gm1.GENGO as gm1_GENGO"
        WW_SQLtext += ", gm1.SDATE as gm1_SDATE"
        WW_SQLtext += ", gm2.GENGO as gm2_GENGO"
        WW_SQLtext += ", gm2.SDATE as gm2_SDATE"
        WW_SQLtext += ", gm3.GENGO as gm3_GENGO"
        WW_SQLtext += ", gm3.SDATE as gm3_SDATE"
        ' Same three- or two-month shift as in TALRORA13印_Print, decided by the same insurer-number
        ' ranges.
        Dim w_stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        WW_SQLtext += ",'" + w_stuki + "' as stuki"

        ' Apart from the source table and its column list, this query matches the one in
        ' TALRORA13印_Print, including the 1 to 887 insurer range.
        WW_SQLtext += " from JISNC2 as tb1"

        WW_SQLtext += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"

        WW_SQLtext += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' Same duplicate-folding join on 状況F as in TALRORA13印_Print, also limited to DIV 'J'.
        WW_SQLtext += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' These are the same three uncorrelated GENGO lookups as in TALRORA13印_Print, with the
        ' same row-multiplication effect if ranges overlap.
        WW_SQLtext += " left join GENGO as gm1 on gm1.SDATE <= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "' AND gm1.EDATE >= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "'"
        WW_SQLtext += " left join GENGO as gm2 on gm2.SDATE <= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "' AND gm2.EDATE >= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "'"
        WW_SQLtext += " left join GENGO as gm3 on gm3.SDATE <= '" + w_stuki.ToString("yyyyMMdd") + "' AND gm3.EDATE >= '" + w_stuki.ToString("yyyyMMdd") + "'"

        ' gﾈﾝﾄﾞ is embedded here by implicit conversion, as in TALRORA13印_Print.
        WW_SQLtext += "  where tb1.NENDO =  '" + gﾈﾝﾄﾞ + "' "
        WW_SQLtext += " and  tb1.TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() + " "
        WW_SQLtext += " and  ((tb1.HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + " "
        WW_SQLtext += " and   " + gikbn1.ToString() + " = 0) "
        ' The scalar subquery has the same at-most-one-row rule as in TALRORA13印_Print; gikbn1 selects
        ' a single insurer or all SEL = 1 insurers in the same way.
        WW_SQLtext += " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 "
        WW_SQLtext += " and   " + gikbn1.ToString() + "= 1)) "
        WW_SQLtext += " and  tb1.HCD between 001 and 887"
        ' The sort is on the raw HCD, as in TALRORA13印_Print.
        WW_SQLtext += " order by tb1.hcd"
        WW_SQLtext += ";"

        Try
            If PrintExec("TALRORA2印", WW_SQLtext) = True Then
                TALRORA2印_Print = True
            End If
            Exit Function
        Catch ex As Exception
            ' The message prefix names this report so a failure can be traced to TALRORA2印.
            Throw New Exception("TALRORA2印" & ex.Message, ex)
        End Try

    End Function


    '印刷データの取得（JNG0印）
    Public Function JNG0印_Print() As Boolean

        ' As in the other two functions, False is returned unless PrintExec succeeds.
        JNG0印_Print = False

        Dim WW_SQLtext As String = ""
        WW_SQLtext = "select "
        WW_SQLtext += " tb1.NENDO as tb1_NENDO"
        WW_SQLtext += ",tb1.TCD as tb1_TCD"
        WW_SQLtext += ",tb1.HCD as tb1_HCD"
        ' The data columns come from JISNG in groups J001x to J013x. Groups J001x to J006x have
        ' five columns each, and the remaining groups list only some members.
        WW_SQLtext += ",tb1.J0071 as tb1_J0071"
        WW_SQLtext += ",tb1.J0072 as tb1_J0072"
        WW_SQLtext += ",tb1.J0073 as tb1_J0073"
        WW_SQLtext += ",tb1.J0075 as tb1_J0075"
        WW_SQLtext += ",tb1.J0082 as tb1_J0082"
        WW_SQLtext += ",tb1.J0083 as tb1_J0083"
        WW_SQLtext += ",tb1.J0085 as tb1_J0085"
        WW_SQLtext += ",tb1.J0091 as tb1_J0091"
        WW_SQLtext += ",tb1.J0092 as tb1_J0092"
        WW_SQLtext += ",tb1.J0093 as tb1_J0093"
        WW_SQLtext += ",tb1.J0095 as tb1_J0095"
        WW_SQLtext += ",tb1.J0101 as tb1_J0101"
        WW_SQLtext += ",tb1.J0102 as tb1_J0102"
        WW_SQLtext += ",tb1.J0103 as tb1_J0103"
        WW_SQLtext += ",tb1.J0105 as tb1_J0105"
        WW_SQLtext += ",tb1.J0111 as tb1_J0111"
        WW_SQLtext += ",tb1.J0112 as tb1_J0112"
        WW_SQLtext += ",tb1.J0113 as tb1_J0113"
        WW_SQLtext += ",tb1.J0115 as tb1_J0115"
        WW_SQLtext += ",tb1.J0011 as tb1_J0011"
        WW_SQLtext += ",tb1.J0012 as tb1_J0012"
        WW_SQLtext += ",tb1.J0013 as tb1_J0013"
        WW_SQLtext += ",tb1.J0014 as tb1_J0014"
        WW_SQLtext += ",tb1.J0015 as tb1_J0015"
        WW_SQLtext += ",tb1.J0021 as tb1_J0021"
        WW_SQLtext += ",tb1.J0022 as tb1_J0022"
        WW_SQLtext += ",tb1.J0023 as tb1_J0023"
        WW_SQLtext += ",tb1.J0024 as tb1_J0024"
        WW_SQLtext += ",tb1.J0025 as tb1_J0025"
        WW_SQLtext += ",tb1.J0031 as tb1_J0031"
        WW_SQLtext += ",tb1.J0032 as tb1_J0032"
        WW_SQLtext += ",tb1.J0033 as tb1_J0033"
        WW_SQLtext += ",tb1.J0034 as tb1_J0034"
        WW_SQLtext += ",tb1.J0035 as tb1_J0035"
        WW_SQLtext += ",tb1.J0041 as tb1_J0041"
        WW_SQLtext += ",tb1.J0042 as tb1_J0042"
        WW_SQLtext += ",tb1.J0043 as tb1_J0043"
        WW_SQLtext += ",tb1.J0044 as tb1_J0044"
        WW_SQLtext += ",tb1.J0045 as tb1_J0045"
        WW_SQLtext += ",tb1.J0051 as tb1_J0051"
        WW_SQLtext += ",tb1.J0052 as tb1_J0052"
        WW_SQLtext += ",tb1.J0053 as tb1_J0053"
        WW_SQLtext += ",tb1.J0054 as tb1_J0054"
        WW_SQLtext += ",tb1.J0055 as tb1_J0055"
        WW_SQLtext += ",tb1.J0061 as tb1_J0061"
        WW_SQLtext += ",tb1.J0062 as tb1_J0062"
        WW_SQLtext += ",tb1.J0063 as tb1_J0063"
        WW_SQLtext += ",tb1.J0064 as tb1_J0064"
        WW_SQLtext += ",tb1.J0065 as tb1_J0065"
        WW_SQLtext += ",tb1.J0121 as tb1_J0121"
        WW_SQLtext += ",tb1.J0122 as tb1_J0122"
        WW_SQLtext += ",tb1.J0123 as tb1_J0123"
        WW_SQLtext += ",tb1.J0125 as tb1_J0125"
        WW_SQLtext += ",tb1.J0131 as tb1_J0131"
        WW_SQLtext += ",tb1.J0132 as tb1_J0132"
        WW_SQLtext += ",tb1.J0133 as tb1_J0133"
        WW_SQLtext += ",tb1.J0135 as tb1_J0135"
        WW_SQLtext += ",'" + cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki02"
        WW_SQLtext += ",'" + cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki01"
        WW_SQLtext += ",'" + cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") + "' as Wareki"
        WW_SQLtext += ",'" + cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki1"
        WW_SQLtext += ", hm1.TNM as hm1_TNM"
        WW_SQLtext += ", hm1.HNM as hm1_HNM"
        WW_SQLtext += ", tm1.TNM as tm1_TNM"
        WW_SQLtext += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        WW_SQLtext += ", jm1.印刷F as jm1_印刷F"
        WW_SQLtext += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        WW_SQLtext += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        WW_SQLtext += ", gm1.GENGO as gm1_GENGO"
        WW_SQLtext += ", gm1.SDATE as gm1_SDATE"
        WW_SQLtext += ", gm2.GENGO as gm2_GENGO"
        WW_SQLtext += ", gm2.SDATE as gm2_SDATE"
        WW_SQLtext += ", gm3.GENGO as gm3_GENGO"
        WW_SQLtext += ", gm3.SDATE as gm3_SDATE"
        ' The shift rule matches the other two functions. Because the range below stops at 299,
        ' with gikbn1 = 0 a three-month shift occurs only for numbers 1 to 299; with gikbn1 = 1,
        ' numbers 0 and 999 still select the three-month shift.
        Dim w_stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        WW_SQLtext += ",'" + w_stuki + "' as stuki"

        ' Only the source table and the column list differ from TALRORA13印_Print up to the where
        ' clause.
        WW_SQLtext += " from JISNG as tb1"

        WW_SQLtext += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"

        WW_SQLtext += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        WW_SQLtext += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        WW_SQLtext += " left join GENGO as gm1 on gm1.SDATE <= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "' AND gm1.EDATE >= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "'"
        WW_SQLtext += " left join GENGO as gm2 on gm2.SDATE <= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "' AND gm2.EDATE >= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "'"
        WW_SQLtext += " left join GENGO as gm3 on gm3.SDATE <= '" + w_stuki.ToString("yyyyMMdd") + "' AND gm3.EDATE >= '" + w_stuki.ToString("yyyyMMdd") + "'"

        WW_SQLtext += "  where tb1.NENDO =  '" + gﾈﾝﾄﾞ + "' "
        WW_SQLtext += " and  tb1.TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() + " "
        WW_SQLtext += " and  ((tb1.HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + " "
        WW_SQLtext += " and   " + gikbn1.ToString() + " = 0) "
        WW_SQLtext += " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 "
        WW_SQLtext += " and   " + gikbn1.ToString() + "= 1)) "
        ' This range is narrower than the 1 to 887 used by the TALRORA reports. For example, with
        ' gikbn1 = 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 500 the query returns no rows, and with gikbn1 = 1 only
        ' SEL = 1 insurers numbered 1 to 299 qualify.
        WW_SQLtext += " and  tb1.HCD between 001 and 299"
        WW_SQLtext += " order by tb1.hcd"
        WW_SQLtext += ";"

        Try
            ' The name passed to PrintExec is the same one used as the error prefix in the Catch.
            If PrintExec("JNG0印", WW_SQLtext) = True Then
                JNG0印_Print = True
            End If
            Exit Function
        Catch ex As Exception
            ' Errors from PrintExec are rethrown with the JNG0印 prefix and the original exception
            ' kept as the inner exception.
            Throw New Exception("JNG0印" & ex.Message, ex)
        End Try

    End Function


End Class
