' Builds one SELECT statement per print job and hands it, with a report identifier, to PrintExec,
' returning whether that call succeeded. Both functions read their selection from shared globals:
' gﾈﾝｹﾞﾂ, gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, plus gikbn1 for the first function, so these
' must be set before either is called. Each query inner-joins five data tables on TUKI, TCD and
' HCD. It then left-joins master tables and three GENGO lookups, so rows survive missing master
' data. Exceptions from PrintExec are rethrown with the report identifier prefixed to the message.
Imports Microsoft.Reporting.WebForms
Imports System.Drawing.Printing
Imports System.Web.Hosting
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.OleDb
Partial Public Class ClsPrint
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' 平成30年4月以降用特定健診様式（HT012）の23点項目（追加項目）
    ''' </summary>
    Public Function HT012印53_Print() As Boolean

        ' The result stays False unless PrintExec returns True; an exception skips the True
        ' assignment and leaves through the Catch block.
        HT012印53_Print = False

        Dim strSQL As String = ""

        ' Every column gets a tbN_ prefixed alias so names stay unique in the result set, since
        ' all five joined tables share key columns such as TUKI, TCD and HCD.
        strSQL = "select "
        strSQL &= " tb1.TUKI as tb1_TUKI"
        strSQL &= ",tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.H0181 as tb1_H0181"
        strSQL &= ",tb1.H0182 as tb1_H0182"
        strSQL &= ",tb1.H0183 as tb1_H0183"
        strSQL &= ",tb1.H0191 as tb1_H0191"
        strSQL &= ",tb1.H0192 as tb1_H0192"
        strSQL &= ",tb1.H0193 as tb1_H0193"
        strSQL &= ",tb1.H0201 as tb1_H0201"
        strSQL &= ",tb1.H0202 as tb1_H0202"
        strSQL &= ",tb1.H0203 as tb1_H0203"
        strSQL &= ",tb1.H0211 as tb1_H0211"
        strSQL &= ",tb1.H0212 as tb1_H0212"
        strSQL &= ",tb1.H0213 as tb1_H0213"
        strSQL &= ",tb1.H0221 as tb1_H0221"
        strSQL &= ",tb1.H0222 as tb1_H0222"
        strSQL &= ",tb1.H0223 as tb1_H0223"
        strSQL &= ",tb1.H0231 as tb1_H0231"
        strSQL &= ",tb1.H0232 as tb1_H0232"
        strSQL &= ",tb1.H0233 as tb1_H0233"
        strSQL &= ",tb1.H0241 as tb1_H0241"
        strSQL &= ",tb1.H0242 as tb1_H0242"
        strSQL &= ",tb1.H0243 as tb1_H0243"
        strSQL &= ",tb1.H0251 as tb1_H0251"
        strSQL &= ",tb1.H0252 as tb1_H0252"
        strSQL &= ",tb1.H0253 as tb1_H0253"
        ' The tb2 to tb5 groups repeat the tb1 layout of three columns per code, with suffixes 1
        ' to 3, and each column is taken from exactly one of the five tables.
        strSQL &= ",tb2.H0761 as tb2_H0761"
        strSQL &= ",tb2.H0762 as tb2_H0762"
        strSQL &= ",tb2.H0763 as tb2_H0763"
        strSQL &= ",tb2.H0771 as tb2_H0771"
        strSQL &= ",tb2.H0772 as tb2_H0772"
        strSQL &= ",tb2.H0773 as tb2_H0773"
        strSQL &= ",tb2.H0781 as tb2_H0781"
        strSQL &= ",tb2.H0782 as tb2_H0782"
        strSQL &= ",tb2.H0783 as tb2_H0783"
        strSQL &= ",tb2.H0791 as tb2_H0791"
        strSQL &= ",tb2.H0792 as tb2_H0792"
        strSQL &= ",tb2.H0793 as tb2_H0793"
        strSQL &= ",tb2.H0801 as tb2_H0801"
        strSQL &= ",tb2.H0802 as tb2_H0802"
        strSQL &= ",tb2.H0803 as tb2_H0803"
        strSQL &= ",tb2.H0811 as tb2_H0811"
        strSQL &= ",tb2.H0812 as tb2_H0812"
        strSQL &= ",tb2.H0813 as tb2_H0813"
        strSQL &= ",tb2.H0821 as tb2_H0821"
        strSQL &= ",tb2.H0822 as tb2_H0822"
        strSQL &= ",tb2.H0823 as tb2_H0823"
        strSQL &= ",tb2.H0831 as tb2_H0831"
        strSQL &= ",tb2.H0832 as tb2_H0832"
        strSQL &= ",tb2.H0833 as tb2_H0833"
        strSQL &= ",tb3.H0841 as tb3_H0841"
        strSQL &= ",tb3.H0842 as tb3_H0842"
        strSQL &= ",tb3.H0843 as tb3_H0843"
        strSQL &= ",tb3.H0851 as tb3_H0851"
        strSQL &= ",tb3.H0852 as tb3_H0852"
        strSQL &= ",tb3.H0853 as tb3_H0853"
        strSQL &= ",tb3.H0861 as tb3_H0861"
        strSQL &= ",tb3.H0862 as tb3_H0862"
        strSQL &= ",tb3.H0863 as tb3_H0863"
        strSQL &= ",tb3.H0871 as tb3_H0871"
        strSQL &= ",tb3.H0872 as tb3_H0872"
        strSQL &= ",tb3.H0873 as tb3_H0873"
        strSQL &= ",tb3.H0881 as tb3_H0881"
        strSQL &= ",tb3.H0882 as tb3_H0882"
        strSQL &= ",tb3.H0883 as tb3_H0883"
        strSQL &= ",tb3.H0891 as tb3_H0891"
        strSQL &= ",tb3.H0892 as tb3_H0892"
        strSQL &= ",tb3.H0893 as tb3_H0893"
        strSQL &= ",tb3.H0901 as tb3_H0901"
        strSQL &= ",tb3.H0902 as tb3_H0902"
        strSQL &= ",tb3.H0903 as tb3_H0903"
        strSQL &= ",tb3.H0911 as tb3_H0911"
        strSQL &= ",tb3.H0912 as tb3_H0912"
        strSQL &= ",tb3.H0913 as tb3_H0913"
        strSQL &= ",tb4.H0921 as tb4_H0921"
        strSQL &= ",tb4.H0922 as tb4_H0922"
        strSQL &= ",tb4.H0923 as tb4_H0923"
        strSQL &= ",tb4.H0931 as tb4_H0931"
        strSQL &= ",tb4.H0932 as tb4_H0932"
        strSQL &= ",tb4.H0933 as tb4_H0933"
        strSQL &= ",tb4.H0941 as tb4_H0941"
        strSQL &= ",tb4.H0942 as tb4_H0942"
        strSQL &= ",tb4.H0943 as tb4_H0943"
        strSQL &= ",tb4.H0951 as tb4_H0951"
        strSQL &= ",tb4.H0952 as tb4_H0952"
        strSQL &= ",tb4.H0953 as tb4_H0953"
        strSQL &= ",tb4.H0961 as tb4_H0961"
        strSQL &= ",tb4.H0962 as tb4_H0962"
        strSQL &= ",tb4.H0963 as tb4_H0963"
        strSQL &= ",tb4.H0971 as tb4_H0971"
        strSQL &= ",tb4.H0972 as tb4_H0972"
        strSQL &= ",tb4.H0973 as tb4_H0973"
        strSQL &= ",tb4.H0981 as tb4_H0981"
        strSQL &= ",tb4.H0982 as tb4_H0982"
        strSQL &= ",tb4.H0983 as tb4_H0983"
        strSQL &= ",tb4.H0991 as tb4_H0991"
        strSQL &= ",tb4.H0992 as tb4_H0992"
        strSQL &= ",tb4.H0993 as tb4_H0993"
        strSQL &= ",tb5.H1181 as tb5_H1181"
        strSQL &= ",tb5.H1182 as tb5_H1182"
        strSQL &= ",tb5.H1183 as tb5_H1183"
        strSQL &= ",tb5.H1191 as tb5_H1191"
        strSQL &= ",tb5.H1192 as tb5_H1192"
        strSQL &= ",tb5.H1193 as tb5_H1193"
        strSQL &= ",tb5.H1201 as tb5_H1201"
        strSQL &= ",tb5.H1202 as tb5_H1202"
        strSQL &= ",tb5.H1203 as tb5_H1203"
        strSQL &= ",tb5.H1211 as tb5_H1211"
        strSQL &= ",tb5.H1212 as tb5_H1212"
        strSQL &= ",tb5.H1213 as tb5_H1213"
        strSQL &= ",tb5.H1221 as tb5_H1221"
        strSQL &= ",tb5.H1222 as tb5_H1222"
        strSQL &= ",tb5.H1223 as tb5_H1223"
        strSQL &= ",tb5.H1231 as tb5_H1231"
        strSQL &= ",tb5.H1232 as tb5_H1232"
        strSQL &= ",tb5.H1233 as tb5_H1233"
        strSQL &= ",tb5.H1241 as tb5_H1241"
        strSQL &= ",tb5.H1242 as tb5_H1242"
        strSQL &= ",tb5.H1243 as tb5_H1243"
        strSQL &= ",tb5.H1251 as tb5_H1251"
        strSQL &= ",tb5.H1252 as tb5_H1252"
        strSQL &= ",tb5.H1253 as tb5_H1253"

        ' hm1 and tm1 come from left joins, so these name columns are null when the master has no
        ' matching row, and the data row is still printed.
        strSQL &= ", hm1.TNM as hm1_TNM"
        strSQL &= ", hm1.HNM as hm1_HNM"
        strSQL &= ", tm1.TNM as tm1_TNM"
        ' Uses oldhcd when it is positive, otherwise hcd, and pads to three digits with FM000 and
        ' no leading blank. For example, oldhcd 0 with hcd 45 gives '045', and oldhcd 12 gives
        ' '012'.
        strSQL &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ' The jm1 columns come from the status subquery and are null when no status row with DIV
        ' 'B' exists. ﾁｪｯｸ時間 is returned as HH24:MI:SS text rather than as a time value.
        strSQL &= ", jm1.印刷F as jm1_印刷F"
        strSQL &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSQL &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' gm1, gm2 and gm3 are the GENGO rows whose date ranges contain gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and wStuki
        ' respectively. Each is returned with its SDATE.
        strSQL &= ", gm1.GENGO as gm1_GENGO"
        strSQL &= ", gm1.SDATE as gm1_SDATE"
        strSQL &= ", gm2.GENGO as gm2_GENGO"
        strSQL &= ", gm2.SDATE as gm2_SDATE"
        strSQL &= ", gm3.GENGO as gm3_GENGO"
        strSQL &= ", gm3.SDATE as gm3_SDATE"

        ' VB evaluates And before Or, so the test reads (1 to 299) or 0 or 999. Those codes step
        ' back three months from gﾈﾝｹﾞﾂ and every other code steps back two. For example, with
        ' gﾈﾝｹﾞﾂ in month 6, code 150 gives month 3 and code 300 gives month 4. IIf evaluates both
        ' DateAdd calls and returns Object, which is converted to Date on assignment. With gikbn1
        ' = 0 the WHERE clause only admits HCD 300 to 887, so printed rows then always carry the
        ' two-month offset.
        Dim wStuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' wStuki is embedded as a literal in the default Date-to-String form, not the yyyyMMdd
        ' form used in the GENGO joins. The same stuki value appears on every row.
        strSQL &= ",'" & wStuki & "' as stuki"

        ' The inner joins require the TUKI, TCD and HCD key in all five HENKT12 tables. A key
        ' missing from any one of them drops that key from the report entirely.
        strSQL &= " from HENKT12 as tb1"
        strSQL &= " inner join HENKT122 as tb2 on tb1.TUKI =  tb2.TUKI and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        strSQL &= " inner join HENKT123 as tb3 on tb1.TUKI =  tb3.TUKI and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        strSQL &= " inner join HENKT124 as tb4 on tb1.TUKI =  tb4.TUKI and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"
        strSQL &= " inner join HENKT125 as tb5 on tb1.TUKI =  tb5.TUKI and tb1.TCD =  tb5.TCD and tb1.HCD =  tb5.HCD"
        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column collapses exact duplicate status rows. DIV = 'B' sits
        ' in the ON clause rather than the WHERE clause, so data rows without such a status are
        ' kept with null jm1 columns. If one key has several distinct status rows, the data row
        ' repeats once per status row.
        strSQL &= " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='B'"
        ' Dates are compared as yyyyMMdd strings, which orders correctly because the strings are
        ' fixed-width digits, provided SDATE and EDATE use the same form. If no range contains the
        ' date, the gm columns are null; overlapping ranges would multiply rows.
        strSQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' gm3 is looked up with the derived wStuki, so the era shown for stuki can differ from
        ' that of gﾈﾝｹﾞﾂ near a range boundary.
        strSQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & wStuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & wStuki.ToString("yyyyMMdd") & "'"

        ' TUKI is compared with gﾈﾝｹﾞﾂ in its default string form. With gikbn1 = 0, only the row
        ' whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is printed, and only if that value lies in 300 to 887.
        ' With gikbn1 = 1, every HCD in that range whose 保険者マスタ row has SEL = 1 is printed. Any
        ' other gikbn1 value matches nothing. The SEL subquery must yield at most one row per TCD
        ' and HCD, or the database raises an error.
        strSQL &= "  where tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and  tb1.HCD between 300 and 887  and  (( " & gikbn1 & " = 0  and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ")" &
              " or ( " & gikbn1 & "= 1  and   (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD)  = 1))"

        ' Sorting by HCD matters when gikbn1 = 1 returns several codes, so they print in ascending
        ' code order.
        strSQL &= " ORDER BY tb1.hcd "
        strSQL &= ";"

        Try
            ' The query and the identifier go to PrintExec together; a False return leaves the
            ' result False without raising.
            If PrintExec("HT012印53", strSQL) Then
                HT012印53_Print = True
            End If

        Catch ex As Exception
            ' The identifier is prepended with no separator, so a message "X" becomes "HT012印53X".
            ' The original exception is kept as InnerException.
            Throw New Exception("HT012印53" & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' 2012改正版レセプト作成チェックリスト
    ''' </summary>
    Public Function GC0印一11_Print() As Boolean

        ' As in the first function, the result stays False unless PrintExec returns True.
        GC0印一11_Print = False

        Dim strSQL As String = ""

        ' Unlike the first query, this one has no status join and no gikbn1 switch; it selects
        ' rows for exactly one HCD value.
        strSQL = "select "
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TUKI as tb1_TUKI"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.G0C003 as tb1_G0C003"
        strSQL &= ",tb1.G0C002 as tb1_G0C002"
        strSQL &= ",tb1.G0C006 as tb1_G0C006"
        strSQL &= ",tb1.G0C001 as tb1_G0C001"
        strSQL &= ",tb1.G0C095 as tb1_G0C095"
        strSQL &= ",tb1.G0C098 as tb1_G0C098"
        strSQL &= ",tb1.G0C094 as tb1_G0C094"
        strSQL &= ",tb1.G0C019 as tb1_G0C019"
        strSQL &= ",tb1.G0C020 as tb1_G0C020"
        strSQL &= ",tb1.G0C021 as tb1_G0C021"
        strSQL &= ",tb1.G0C024 as tb1_G0C024"
        strSQL &= ",tb1.G0C099 as tb1_G0C099"
        strSQL &= ",tb1.G0C100 as tb1_G0C100"
        strSQL &= ",tb1.G0C101 as tb1_G0C101"
        strSQL &= ",tb1.G0C104 as tb1_G0C104"
        strSQL &= ",tb1.G0C075 as tb1_G0C075"
        strSQL &= ",tb1.G0C076 as tb1_G0C076"
        strSQL &= ",tb1.G0C077 as tb1_G0C077"
        strSQL &= ",tb1.G0C078 as tb1_G0C078"
        strSQL &= ",tb1.G0C079 as tb1_G0C079"
        strSQL &= ",tb1.G0C080 as tb1_G0C080"
        strSQL &= ",tb1.G0C081 as tb1_G0C081"
        strSQL &= ",tb1.G0C082 as tb1_G0C082"
        strSQL &= ",tb1.G0C083 as tb1_G0C083"
        strSQL &= ",tb1.G0C087 as tb1_G0C087"
        strSQL &= ",tb1.G0C088 as tb1_G0C088"
        strSQL &= ",tb1.G0C089 as tb1_G0C089"
        strSQL &= ",tb1.G0C107 as tb1_G0C107"
        strSQL &= ",tb1.G0C108 as tb1_G0C108"
        strSQL &= ",tb1.G0C109 as tb1_G0C109"
        strSQL &= ",tb1.G0C110 as tb1_G0C110"
        strSQL &= ",tb1.G0C111 as tb1_G0C111"
        strSQL &= ",tb1.G0C112 as tb1_G0C112"
        strSQL &= ",tb1.G0C181 as tb1_G0C181"
        strSQL &= ",tb1.G0C182 as tb1_G0C182"
        strSQL &= ",tb1.G0C183 as tb1_G0C183"
        strSQL &= ",tb1.G0C186 as tb1_G0C186"
        strSQL &= ",tb1.G0C031 as tb1_G0C031"
        strSQL &= ",tb1.G0C032 as tb1_G0C032"
        strSQL &= ",tb1.G0C033 as tb1_G0C033"
        strSQL &= ",tb1.G0C034 as tb1_G0C034"
        strSQL &= ",tb1.G0C035 as tb1_G0C035"
        strSQL &= ",tb1.G0C043 as tb1_G0C043"
        strSQL &= ",tb1.G0C044 as tb1_G0C044"
        strSQL &= ",tb1.G0C045 as tb1_G0C045"
        strSQL &= ",tb1.G0C046 as tb1_G0C046"
        strSQL &= ",tb1.G0C047 as tb1_G0C047"
        strSQL &= ",tb1.G0C064 as tb1_G0C064"
        strSQL &= ",tb1.G0C105 as tb1_G0C105"
        strSQL &= ",tb1.G0C066 as tb1_G0C066"
        strSQL &= ",tb1.G0C068 as tb1_G0C068"
        strSQL &= ",tb1.G0C106 as tb1_G0C106"
        strSQL &= ",tb1.G0C071 as tb1_G0C071"
        strSQL &= ",tb1.G0C073 as tb1_G0C073"
        strSQL &= ",tb1.G0C144 as tb1_G0C144"
        strSQL &= ",tb1.G0C145 as tb1_G0C145"
        strSQL &= ",tb1.G0C146 as tb1_G0C146"
        strSQL &= ",tb1.G0C150 as tb1_G0C150"
        ' Columns from tb2 to tb5 are read for the same key as tb1; the tbN_ prefix tells apart
        ' any code that repeats across the five GETUC0 tables.
        strSQL &= ",tb2.G0C189 as tb2_G0C189"
        strSQL &= ",tb2.G0C188 as tb2_G0C188"
        strSQL &= ",tb2.G0C192 as tb2_G0C192"
        strSQL &= ",tb2.G0C187 as tb2_G0C187"
        strSQL &= ",tb2.G0C200 as tb2_G0C200"
        strSQL &= ",tb2.G0C203 as tb2_G0C203"
        strSQL &= ",tb2.G0C199 as tb2_G0C199"
        strSQL &= ",tb2.G0C216 as tb2_G0C216"
        strSQL &= ",tb2.G0C217 as tb2_G0C217"
        strSQL &= ",tb2.G0C218 as tb2_G0C218"
        strSQL &= ",tb2.G0C221 as tb2_G0C221"
        strSQL &= ",tb2.G0C228 as tb2_G0C228"
        strSQL &= ",tb2.G0C229 as tb2_G0C229"
        strSQL &= ",tb2.G0C230 as tb2_G0C230"
        strSQL &= ",tb2.G0C233 as tb2_G0C233"
        strSQL &= ",tb2.G0C438 as tb2_G0C438"
        strSQL &= ",tb2.G0C439 as tb2_G0C439"
        strSQL &= ",tb2.G0C440 as tb2_G0C440"
        strSQL &= ",tb2.G0C441 as tb2_G0C441"
        strSQL &= ",tb2.G0C442 as tb2_G0C442"
        strSQL &= ",tb2.G0C443 as tb2_G0C443"
        strSQL &= ",tb2.G0C444 as tb2_G0C444"
        strSQL &= ",tb2.G0C445 as tb2_G0C445"
        strSQL &= ",tb2.G0C446 as tb2_G0C446"
        strSQL &= ",tb2.G0C450 as tb2_G0C450"
        strSQL &= ",tb2.G0C451 as tb2_G0C451"
        strSQL &= ",tb2.G0C452 as tb2_G0C452"
        strSQL &= ",tb2.G0C453 as tb2_G0C453"
        strSQL &= ",tb2.G0C454 as tb2_G0C454"
        strSQL &= ",tb2.G0C455 as tb2_G0C455"
        strSQL &= ",tb2.G0C456 as tb2_G0C456"
        strSQL &= ",tb2.G0C457 as tb2_G0C457"
        strSQL &= ",tb2.G0C458 as tb2_G0C458"
        strSQL &= ",tb2.G0C193 as tb2_G0C193"
        strSQL &= ",tb2.G0C194 as tb2_G0C194"
        strSQL &= ",tb2.G0C195 as tb2_G0C195"
        strSQL &= ",tb2.G0C198 as tb2_G0C198"
        strSQL &= ",tb2.G0C375 as tb2_G0C375"
        strSQL &= ",tb2.G0C376 as tb2_G0C376"
        strSQL &= ",tb2.G0C581 as tb2_G0C581"
        strSQL &= ",tb2.G0C377 as tb2_G0C377"
        strSQL &= ",tb2.G0C378 as tb2_G0C378"
        strSQL &= ",tb2.G0C582 as tb2_G0C582"
        strSQL &= ",tb2.G0C583 as tb2_G0C583"
        strSQL &= ",tb2.G0C391 as tb2_G0C391"
        strSQL &= ",tb2.G0C392 as tb2_G0C392"
        strSQL &= ",tb2.G0C584 as tb2_G0C584"
        strSQL &= ",tb2.G0C393 as tb2_G0C393"
        strSQL &= ",tb2.G0C394 as tb2_G0C394"
        strSQL &= ",tb2.G0C585 as tb2_G0C585"
        strSQL &= ",tb2.G0C586 as tb2_G0C586"
        strSQL &= ",tb2.G0C222 as tb2_G0C222"
        strSQL &= ",tb2.G0C223 as tb2_G0C223"
        strSQL &= ",tb2.G0C224 as tb2_G0C224"
        strSQL &= ",tb2.G0C227 as tb2_G0C227"
        strSQL &= ",tb3.G0C243 as tb3_G0C243"
        strSQL &= ",tb3.G0C242 as tb3_G0C242"
        strSQL &= ",tb3.G0C246 as tb3_G0C246"
        strSQL &= ",tb3.G0C241 as tb3_G0C241"
        strSQL &= ",tb3.G0C254 as tb3_G0C254"
        strSQL &= ",tb3.G0C257 as tb3_G0C257"
        strSQL &= ",tb3.G0C253 as tb3_G0C253"
        strSQL &= ",tb3.G0C270 as tb3_G0C270"
        strSQL &= ",tb3.G0C271 as tb3_G0C271"
        strSQL &= ",tb3.G0C272 as tb3_G0C272"
        strSQL &= ",tb3.G0C275 as tb3_G0C275"
        strSQL &= ",tb3.G0C282 as tb3_G0C282"
        strSQL &= ",tb3.G0C283 as tb3_G0C283"
        strSQL &= ",tb3.G0C284 as tb3_G0C284"
        strSQL &= ",tb3.G0C287 as tb3_G0C287"
        strSQL &= ",tb3.G0C462 as tb3_G0C462"
        strSQL &= ",tb3.G0C463 as tb3_G0C463"
        strSQL &= ",tb3.G0C464 as tb3_G0C464"
        strSQL &= ",tb3.G0C465 as tb3_G0C465"
        strSQL &= ",tb3.G0C466 as tb3_G0C466"
        strSQL &= ",tb3.G0C467 as tb3_G0C467"
        strSQL &= ",tb3.G0C468 as tb3_G0C468"
        strSQL &= ",tb3.G0C469 as tb3_G0C469"
        strSQL &= ",tb3.G0C470 as tb3_G0C470"
        strSQL &= ",tb3.G0C474 as tb3_G0C474"
        strSQL &= ",tb3.G0C475 as tb3_G0C475"
        strSQL &= ",tb3.G0C476 as tb3_G0C476"
        strSQL &= ",tb3.G0C477 as tb3_G0C477"
        strSQL &= ",tb3.G0C478 as tb3_G0C478"
        strSQL &= ",tb3.G0C479 as tb3_G0C479"
        strSQL &= ",tb3.G0C480 as tb3_G0C480"
        strSQL &= ",tb3.G0C481 as tb3_G0C481"
        strSQL &= ",tb3.G0C482 as tb3_G0C482"
        strSQL &= ",tb3.G0C247 as tb3_G0C247"
        strSQL &= ",tb3.G0C248 as tb3_G0C248"
        strSQL &= ",tb3.G0C249 as tb3_G0C249"
        strSQL &= ",tb3.G0C252 as tb3_G0C252"
        strSQL &= ",tb3.G0C399 as tb3_G0C399"
        strSQL &= ",tb3.G0C400 as tb3_G0C400"
        strSQL &= ",tb3.G0C587 as tb3_G0C587"
        strSQL &= ",tb3.G0C401 as tb3_G0C401"
        strSQL &= ",tb3.G0C402 as tb3_G0C402"
        strSQL &= ",tb3.G0C588 as tb3_G0C588"
        strSQL &= ",tb3.G0C589 as tb3_G0C589"
        strSQL &= ",tb3.G0C415 as tb3_G0C415"
        strSQL &= ",tb3.G0C416 as tb3_G0C416"
        strSQL &= ",tb3.G0C590 as tb3_G0C590"
        strSQL &= ",tb3.G0C417 as tb3_G0C417"
        strSQL &= ",tb3.G0C418 as tb3_G0C418"
        strSQL &= ",tb3.G0C591 as tb3_G0C591"
        strSQL &= ",tb3.G0C592 as tb3_G0C592"
        strSQL &= ",tb3.G0C276 as tb3_G0C276"
        strSQL &= ",tb3.G0C277 as tb3_G0C277"
        strSQL &= ",tb3.G0C278 as tb3_G0C278"
        strSQL &= ",tb3.G0C281 as tb3_G0C281"
        strSQL &= ",tb4.G0C297 as tb4_G0C297"
        strSQL &= ",tb4.G0C296 as tb4_G0C296"
        strSQL &= ",tb4.G0C300 as tb4_G0C300"
        strSQL &= ",tb4.G0C295 as tb4_G0C295"
        strSQL &= ",tb4.G0C308 as tb4_G0C308"
        strSQL &= ",tb4.G0C311 as tb4_G0C311"
        strSQL &= ",tb4.G0C307 as tb4_G0C307"
        strSQL &= ",tb4.G0C324 as tb4_G0C324"
        strSQL &= ",tb4.G0C325 as tb4_G0C325"
        strSQL &= ",tb4.G0C326 as tb4_G0C326"
        strSQL &= ",tb4.G0C329 as tb4_G0C329"
        strSQL &= ",tb4.G0C336 as tb4_G0C336"
        strSQL &= ",tb4.G0C337 as tb4_G0C337"
        strSQL &= ",tb4.G0C338 as tb4_G0C338"
        strSQL &= ",tb4.G0C341 as tb4_G0C341"
        strSQL &= ",tb4.G0C486 as tb4_G0C486"
        strSQL &= ",tb4.G0C487 as tb4_G0C487"
        strSQL &= ",tb4.G0C488 as tb4_G0C488"
        strSQL &= ",tb4.G0C489 as tb4_G0C489"
        strSQL &= ",tb4.G0C490 as tb4_G0C490"
        strSQL &= ",tb4.G0C491 as tb4_G0C491"
        strSQL &= ",tb4.G0C492 as tb4_G0C492"
        strSQL &= ",tb4.G0C493 as tb4_G0C493"
        strSQL &= ",tb4.G0C494 as tb4_G0C494"
        strSQL &= ",tb4.G0C498 as tb4_G0C498"
        strSQL &= ",tb4.G0C499 as tb4_G0C499"
        strSQL &= ",tb4.G0C500 as tb4_G0C500"
        strSQL &= ",tb4.G0C501 as tb4_G0C501"
        strSQL &= ",tb4.G0C502 as tb4_G0C502"
        strSQL &= ",tb4.G0C503 as tb4_G0C503"
        strSQL &= ",tb4.G0C504 as tb4_G0C504"
        strSQL &= ",tb4.G0C505 as tb4_G0C505"
        strSQL &= ",tb4.G0C506 as tb4_G0C506"
        strSQL &= ",tb4.G0C301 as tb4_G0C301"
        strSQL &= ",tb4.G0C302 as tb4_G0C302"
        strSQL &= ",tb4.G0C303 as tb4_G0C303"
        strSQL &= ",tb4.G0C306 as tb4_G0C306"
        strSQL &= ",tb4.G0C420 as tb4_G0C420"
        strSQL &= ",tb4.G0C421 as tb4_G0C421"
        strSQL &= ",tb4.G0C422 as tb4_G0C422"
        strSQL &= ",tb4.G0C423 as tb4_G0C423"
        strSQL &= ",tb4.G0C424 as tb4_G0C424"
        strSQL &= ",tb4.G0C593 as tb4_G0C593"
        strSQL &= ",tb4.G0C594 as tb4_G0C594"
        strSQL &= ",tb4.G0C432 as tb4_G0C432"
        strSQL &= ",tb4.G0C433 as tb4_G0C433"
        strSQL &= ",tb4.G0C434 as tb4_G0C434"
        strSQL &= ",tb4.G0C435 as tb4_G0C435"
        strSQL &= ",tb4.G0C436 as tb4_G0C436"
        strSQL &= ",tb4.G0C595 as tb4_G0C595"
        strSQL &= ",tb4.G0C596 as tb4_G0C596"
        strSQL &= ",tb4.G0C330 as tb4_G0C330"
        strSQL &= ",tb4.G0C331 as tb4_G0C331"
        strSQL &= ",tb4.G0C332 as tb4_G0C332"
        strSQL &= ",tb4.G0C335 as tb4_G0C335"
        strSQL &= ",tb5.G0C559 as tb5_G0C559"
        strSQL &= ",tb5.G0C560 as tb5_G0C560"
        strSQL &= ",tb5.G0C562 as tb5_G0C562"
        strSQL &= ",tb5.G0C563 as tb5_G0C563"
        strSQL &= ",tb5.G0C561 as tb5_G0C561"
        strSQL &= ",tb5.G0C564 as tb5_G0C564"
        strSQL &= ",tb5.G0C599 as tb5_G0C599"
        strSQL &= ",tb5.G0C600 as tb5_G0C600"
        strSQL &= ",tb5.G0C601 as tb5_G0C601"
        strSQL &= ",tb5.G0C602 as tb5_G0C602"
        strSQL &= ",tb5.G0C597 as tb5_G0C597"
        strSQL &= ",tb5.G0C598 as tb5_G0C598"

        ' These are the same left-joined master lookups as in the first query, so a data row
        ' prints even when no master entry exists.
        strSQL &= ", hm1.TNM as hm1_TNM"
        strSQL &= ", hm1.HNM as hm1_HNM"
        strSQL &= ", tm1.TNM as tm1_TNM"
        ' Same oldhcd-first rule: oldhcd 0 with hcd 7 gives '007'.
        strSQL &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        strSQL &= ", gm1.GENGO as gm1_GENGO"
        strSQL &= ", gm1.SDATE as gm1_SDATE"
        strSQL &= ", gm2.GENGO as gm2_GENGO"
        strSQL &= ", gm2.SDATE as gm2_SDATE"
        strSQL &= ", gm3.GENGO as gm3_GENGO"
        strSQL &= ", gm3.SDATE as gm3_SDATE"

        ' Same offset rule: codes 0, 1 to 299 and 999 go back three months, and all others go back
        ' two. Here HCD must equal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ with no range filter. So codes 1 to 299 can reach
        ' this report and take the three-month path, for example month 6 becomes month 3.
        Dim wStuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' As before, stuki holds wStuki in the default Date string form on every row.
        strSQL &= ",'" & wStuki & "' as stuki"

        ' All five GETUC0 tables must hold the TCD, HCD and TUKI key for a row to appear. The
        ' order of the equality conditions does not change which rows match.
        strSQL &= " from GETUC0 as tb1"
        strSQL &= " inner join GETUC02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.TUKI =  tb2.TUKI"
        strSQL &= " inner join GETUC03 as tb3 on tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD and tb1.TUKI =  tb3.TUKI"
        strSQL &= " inner join GETUC04 as tb4 on tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD and tb1.TUKI =  tb4.TUKI"
        strSQL &= " inner join GETUC05 as tb5 on tb1.TCD =  tb5.TCD and tb1.HCD =  tb5.HCD and tb1.TUKI =  tb5.TUKI"
        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Same containing-range lookups by yyyyMMdd string comparison; when nothing matches, the
        ' GENGO columns are null.
        strSQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & wStuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & wStuki.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm10 on gm10.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm10.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm11 on gm11.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm11.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"

        ' The filter fixes the key completely: TUKI equals gﾈﾝｹﾞﾂ in its default string form, and
        ' TCD and HCD equal the two global numbers.
        strSQL &= "  where tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        strSQL &= " ORDER BY tb1.hcd "
        strSQL &= ";"

        Try
            ' PrintExec receives the identifier GC0印一11 with the query, and only a True return
            ' sets the result.
            If PrintExec("GC0印一11", strSQL) Then
                GC0印一11_Print = True
            End If

        Catch ex As Exception
            ' Same wrapping as the first function: GC0印一11 is prefixed directly to the message,
            ' and the original exception is kept as InnerException.
            Throw New Exception("GC0印一11" & ex.Message, ex)
        End Try

    End Function

End Class
