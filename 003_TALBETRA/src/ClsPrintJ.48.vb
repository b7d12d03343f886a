' Builds and runs four report queries that differ mainly in source table and filter: two read
' JISY10 rows of DIV 02 or DIV 03, and the other two read JISY10A and JISY10B without a DIV
' filter. Each function assembles one SQL string from the shared selection values gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gikbn1, which must be set before the call. It then passes the
' report ID and the SQL to PrintExec. Each query also returns insurer and prefecture name columns,
' status columns, era-style labels for four consecutive years and era rows for three reference
' dates. The Boolean result is what PrintExec reports, and a failure inside PrintExec is rethrown
' with the report ID in front of its message.
Option Strict Off
Imports Microsoft.VisualBasic
Imports System
Imports System.Data.SqlClient
Imports System.Web.HttpContext
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    'J09003印 2.3.5　所見記入状況（高額医療費共同高額レセプト一次判定結果通知書）
    Public Function J09003印_Print() As Boolean

        ' Stays False unless PrintExec reports success; on an exception nothing is returned,
        ' because the catch rethrows.
        Dim bRtn As Boolean = False

        '取得データ設定
        Dim jS As String = ""
        ' Each column is aliased with its table prefix (tb1_, hm1_, tm1_ and so on), so same-named
        ' columns such as TNM from two different masters stay distinct in the result set.
        jS = "select "
        jS = jS & " tb1.J0132 as tb1_J0132"
        jS = jS & ",tb1.J0111 as tb1_J0111"
        jS = jS & ",tb1.NENDO as tb1_NENDO"
        jS = jS & ",tb1.TCD as tb1_TCD"
        jS = jS & ",tb1.HCD as tb1_HCD"
        jS = jS & ",tb1.J0232 as tb1_J0232"
        jS = jS & ",tb1.J0332 as tb1_J0332"
        jS = jS & ",tb1.J0432 as tb1_J0432"
        jS = jS & ",tb1.J0532 as tb1_J0532"
        jS = jS & ",tb1.J0121 as tb1_J0121"
        jS = jS & ",tb1.J0131 as tb1_J0131"
        jS = jS & ",tb1.J0211 as tb1_J0211"
        jS = jS & ",tb1.J0221 as tb1_J0221"
        jS = jS & ",tb1.J0231 as tb1_J0231"
        jS = jS & ",tb1.J0311 as tb1_J0311"
        jS = jS & ",tb1.J0321 as tb1_J0321"
        jS = jS & ",tb1.J0331 as tb1_J0331"
        jS = jS & ",tb1.J0411 as tb1_J0411"
        jS = jS & ",tb1.J0421 as tb1_J0421"
        jS = jS & ",tb1.J0431 as tb1_J0431"
        jS = jS & ",tb1.J0511 as tb1_J0511"
        jS = jS & ",tb1.J0521 as tb1_J0521"
        jS = jS & ",tb1.J0531 as tb1_J0531"
        jS = jS & ",tb1.J0133 as tb1_J0133"
        jS = jS & ",tb1.J0233 as tb1_J0233"
        jS = jS & ",tb1.J0333 as tb1_J0333"
        jS = jS & ",tb1.J0433 as tb1_J0433"
        jS = jS & ",tb1.J0533 as tb1_J0533"
        ' These are four literal columns with the era-style label for two years before, one year
        ' before, the same year as and one year after gﾈﾝﾄﾞ. DateAdd with "yyyy" shifts by whole
        ' years, and Replace removes every space from the GetWareki text. The values are computed
        ' in VB and quoted into the SQL, so every row gets the same values.
        jS = jS & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        jS = jS & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        jS = jS & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        jS = jS & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        jS = jS & ", hm1.TNM as hm1_TNM"
        jS = jS & ", hm1.HNM as hm1_HNM"
        jS = jS & ", tm1.TNM as tm1_TNM"
        ' Shows the former insurer number when oldhcd is positive and the current one otherwise,
        ' as three zero-padded digits. For example, oldhcd 7 gives 007. When oldhcd is 0 or NULL,
        ' the test is not true, so hcd is used, and hcd 45 gives 045.
        jS = jS & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        jS = jS & ", jm1.印刷F as jm1_印刷F"
        jS = jS & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        jS = jS & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        jS = jS & ", gm1.GENGO as gm1_GENGO"
        jS = jS & ", gm1.SDATE as gm1_SDATE"
        jS = jS & ", gm2.GENGO as gm2_GENGO"
        jS = jS & ", gm2.SDATE as gm2_SDATE"
        jS = jS & ", gm3.GENGO as gm3_GENGO"
        jS = jS & ", gm3.SDATE as gm3_SDATE"

        ' VB evaluates And before Or, so the test reads (1 <= number <= 299) Or number = 0 Or
        ' number = 999. When the test holds, the reference month is three months before gﾈﾝｹﾞﾂ;
        ' otherwise it is two months before. With gﾈﾝｹﾞﾂ in month 6, insurer 150 gives month 3 and
        ' insurer 300 gives month 4. IIf evaluates both DateAdd calls and returns Object, which
        ' Option Strict Off lets convert to DateTime.
        Dim wrk_jstuki As DateTime = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The date becomes text through implicit conversion, so its form follows the current
        ' culture, unlike the yyyyMMdd text used in the era joins below.
        jS = jS & ",'" & wrk_jstuki & "' as stuki" '請求月

        jS = jS & " from JISY10 as tb1"
        jS = jS & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        jS = jS & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column collapses identical 状況F rows so they do not duplicate
        ' report rows. Rows that differ in print flag or check date or time still each join.
        ' DIV='J' is in the ON clause, so source rows with no status record are kept, with NULL
        ' jm1 columns.
        jS = jS & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' Each GENGO join finds the era whose SDATE to EDATE range contains one date: gm1 for
        ' gﾈﾝﾄﾞ, gm2 for gﾈﾝｹﾞﾂ and gm3 for the reference month. The bounds are compared with
        ' yyyyMMdd text, whose character order matches date order. These joins do not reference
        ' tb1, so each row repeats once per matching era and gets NULLs when no era matches.
        jS = jS & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        jS = jS & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        jS = jS & " left join GENGO as gm3 on gm3.SDATE <= '" & wrk_jstuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & wrk_jstuki.ToString("yyyyMMdd") & "'"
        ' gikbn1 is written into the SQL as a constant. For gikbn1 0 and insurer 12, the database
        ' sees (tb1.HCD = 12 and 0 = 0) or (... and 0= 1), so only insurer 12 passes. With gikbn1
        ' 1, the first branch is false and each insurer whose master SEL is 1 passes. Any other
        ' gikbn1 value matches no row. gﾈﾝﾄﾞ is inserted inside quotes through implicit string
        ' conversion. The HCD range 1 to 299 and DIV 02 apply in both cases.
        jS = jS _
             & "  where tb1.NENDO =  '" _
             & gﾈﾝﾄﾞ _
             & "'" _
             & "  and  tb1.TCD =  " _
             & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
             & "  and " _
             & " (" _
             & "(tb1.HCD =  " _
             & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
             & "  and   " _
             & gikbn1.ToString() _
             & " = 0)" _
             & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " _
             & gikbn1.ToString() _
             & "= 1)" _
             & ")" _
             & "  and  tb1.HCD between 001 and 299  and  tb1.DIV = 02"
        ' Rows reach PrintExec in insurer-number order.
        jS = jS & " order by tb1.hcd"
        jS = jS & ";"

        Try

            ' PrintExec receives the report ID and the finished SQL, and only a True result makes
            ' this function return True.
            If PrintExec("J09003印", jS) Then

                bRtn = True
            End If

        Catch ex As Exception
            ' The report ID is joined directly in front of the original message, and the original
            ' exception is kept as the inner exception. Only PrintExec is inside the Try, so
            ' errors raised while the SQL is built propagate without this prefix.
            Throw New Exception("J09003印" & ex.Message, ex)
        End Try

        Return bRtn

    End Function

    'J09004印 2.3.5　所見記入状況（高額医療費共同二次判定結果通知書）
    Public Function J09004印_Print() As Boolean

        Dim bRtn As Boolean = False

        '取得データ設定
        Dim jS As String = ""
        jS = "select "
        ' The column list is narrower than in J09003印_Print and leaves out every J01 and J04
        ' column. The name, era-label, status and era columns are the same.
        jS = jS & " tb1.NENDO as tb1_NENDO"
        jS = jS & ",tb1.TCD as tb1_TCD"
        jS = jS & ",tb1.HCD as tb1_HCD"
        jS = jS & ",tb1.J0232 as tb1_J0232"
        jS = jS & ",tb1.J0332 as tb1_J0332"
        jS = jS & ",tb1.J0532 as tb1_J0532"
        jS = jS & ",tb1.J0211 as tb1_J0211"
        jS = jS & ",tb1.J0221 as tb1_J0221"
        jS = jS & ",tb1.J0231 as tb1_J0231"
        jS = jS & ",tb1.J0311 as tb1_J0311"
        jS = jS & ",tb1.J0321 as tb1_J0321"
        jS = jS & ",tb1.J0331 as tb1_J0331"
        jS = jS & ",tb1.J0511 as tb1_J0511"
        jS = jS & ",tb1.J0521 as tb1_J0521"
        jS = jS & ",tb1.J0531 as tb1_J0531"
        jS = jS & ",tb1.J0233 as tb1_J0233"
        jS = jS & ",tb1.J0333 as tb1_J0333"
        jS = jS & ",tb1.J0533 as tb1_J0533"
        jS = jS & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        jS = jS & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        jS = jS & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        jS = jS & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        jS = jS & ", hm1.TNM as hm1_TNM"
        jS = jS & ", hm1.HNM as hm1_HNM"
        jS = jS & ", tm1.TNM as tm1_TNM"
        jS = jS & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        jS = jS & ", jm1.印刷F as jm1_印刷F"
        jS = jS & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        jS = jS & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        jS = jS & ", gm1.GENGO as gm1_GENGO"
        jS = jS & ", gm1.SDATE as gm1_SDATE"
        jS = jS & ", gm2.GENGO as gm2_GENGO"
        jS = jS & ", gm2.SDATE as gm2_SDATE"
        jS = jS & ", gm3.GENGO as gm3_GENGO"
        jS = jS & ", gm3.SDATE as gm3_SDATE"

        ' Uses the same reference-month rule as J09003印_Print: three months back for insurer 0, 1
        ' to 299 or 999, and two months back otherwise.
        Dim wrk_jstuki As DateTime = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        jS = jS & ",'" & wrk_jstuki & "' as stuki" '請求月

        ' Reads the same JISY10 table as J09003印_Print; the DIV condition below is what separates
        ' the two reports.
        jS = jS & " from JISY10 as tb1"
        jS = jS & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        jS = jS & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        jS = jS & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        jS = jS & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        jS = jS & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        jS = jS & " left join GENGO as gm3 on gm3.SDATE <= '" & wrk_jstuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & wrk_jstuki.ToString("yyyyMMdd") & "'"
        ' Uses the same year, prefecture, insurer and gikbn1 filter as J09003印_Print, except that
        ' only DIV 03 rows are taken.
        jS = jS _
             & "  where tb1.NENDO =  '" _
             & gﾈﾝﾄﾞ _
             & "'" _
             & "  and  tb1.TCD =  " _
             & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
             & "  and " _
             & " (" _
             & "(tb1.HCD =  " _
             & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
             & "  and   " _
             & gikbn1.ToString() _
             & " = 0)" _
             & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " _
             & gikbn1.ToString() _
             & "= 1)" _
             & ")" _
             & "  and  tb1.HCD between 001 and 299  and  tb1.DIV = 03"
        jS = jS & " order by tb1.hcd"
        jS = jS & ";"

        Try

            ' Success and error handling match J09003印_Print, under the report ID J09004印.
            If PrintExec("J09004印", jS) Then

                bRtn = True
            End If

        Catch ex As Exception
            Throw New Exception("J09004印" & ex.Message, ex)
        End Try

        Return bRtn

    End Function

    'J09005印 2.3.6　短期高額（一次判定対象レセプト）アラームリスト
    Public Function J09005印_Print() As Boolean

        Dim bRtn As Boolean = False

        '取得データ設定
        Dim jS As String = ""
        ' Uses the same column list as J09003印_Print, including every J01 to J05 field.
        jS = "select "
        jS = jS & " tb1.J0132 as tb1_J0132"
        jS = jS & ",tb1.J0111 as tb1_J0111"
        jS = jS & ",tb1.NENDO as tb1_NENDO"
        jS = jS & ",tb1.TCD as tb1_TCD"
        jS = jS & ",tb1.HCD as tb1_HCD"
        jS = jS & ",tb1.J0232 as tb1_J0232"
        jS = jS & ",tb1.J0332 as tb1_J0332"
        jS = jS & ",tb1.J0432 as tb1_J0432"
        jS = jS & ",tb1.J0532 as tb1_J0532"
        jS = jS & ",tb1.J0121 as tb1_J0121"
        jS = jS & ",tb1.J0131 as tb1_J0131"
        jS = jS & ",tb1.J0211 as tb1_J0211"
        jS = jS & ",tb1.J0221 as tb1_J0221"
        jS = jS & ",tb1.J0231 as tb1_J0231"
        jS = jS & ",tb1.J0311 as tb1_J0311"
        jS = jS & ",tb1.J0321 as tb1_J0321"
        jS = jS & ",tb1.J0331 as tb1_J0331"
        jS = jS & ",tb1.J0411 as tb1_J0411"
        jS = jS & ",tb1.J0421 as tb1_J0421"
        jS = jS & ",tb1.J0431 as tb1_J0431"
        jS = jS & ",tb1.J0511 as tb1_J0511"
        jS = jS & ",tb1.J0521 as tb1_J0521"
        jS = jS & ",tb1.J0531 as tb1_J0531"
        jS = jS & ",tb1.J0133 as tb1_J0133"
        jS = jS & ",tb1.J0233 as tb1_J0233"
        jS = jS & ",tb1.J0333 as tb1_J0333"
        jS = jS & ",tb1.J0433 as tb1_J0433"
        jS = jS & ",tb1.J0533 as tb1_J0533"
        jS = jS & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        jS = jS & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        jS = jS & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        jS = jS & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        jS = jS & ", hm1.TNM as hm1_TNM"
        jS = jS & ", hm1.HNM as hm1_HNM"
        jS = jS & ", tm1.TNM as tm1_TNM"
        jS = jS & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        jS = jS & ", jm1.印刷F as jm1_印刷F"
        jS = jS & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        jS = jS & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        jS = jS & ", gm1.GENGO as gm1_GENGO"
        jS = jS & ", gm1.SDATE as gm1_SDATE"
        jS = jS & ", gm2.GENGO as gm2_GENGO"
        jS = jS & ", gm2.SDATE as gm2_SDATE"
        jS = jS & ", gm3.GENGO as gm3_GENGO"
        jS = jS & ", gm3.SDATE as gm3_SDATE"

        Dim wrk_jstuki As DateTime = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        jS = jS & ",'" & wrk_jstuki & "' as stuki" '請求月

        ' The source is JISY10A, so the rows come from a different table than the two JISY10
        ' reports above, while all joins stay the same.
        jS = jS & " from JISY10A as tb1"
        jS = jS & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        jS = jS & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        jS = jS & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        jS = jS & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        jS = jS & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        jS = jS & " left join GENGO as gm3 on gm3.SDATE <= '" & wrk_jstuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & wrk_jstuki.ToString("yyyyMMdd") & "'"
        ' There is no DIV condition here, so every JISY10A row for the year, prefecture and
        ' insurer selection with HCD 1 to 299 is printed.
        jS = jS _
             & "  where tb1.NENDO =  '" _
             & gﾈﾝﾄﾞ _
             & "'" _
             & "  and  tb1.TCD =  " _
             & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
             & "  and " _
             & " (" _
             & "(tb1.HCD =  " _
             & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
             & "  and   " _
             & gikbn1.ToString() _
             & " = 0)" _
             & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " _
             & gikbn1.ToString() _
             & "= 1)" _
             & ")" _
             & "  and  tb1.HCD between 001 and 299"
        jS = jS & " order by tb1.hcd"
        jS = jS & ";"

        Try

            ' Only a True result from PrintExec for J09005印 makes the function return True.
            If PrintExec("J09005印", jS) Then

                bRtn = True
            End If

        Catch ex As Exception
            Throw New Exception("J09005印" & ex.Message, ex)
        End Try

        Return bRtn

    End Function

    'J09006印 2.3.6　短期高額（二次判定対象レセプト）アラームリスト
    Public Function J09006印_Print() As Boolean

        Dim bRtn As Boolean = False

        '取得データ設定
        Dim jS As String = ""
        ' Uses the same column list as J09005印_Print.
        jS = "select "
        jS = jS & " tb1.J0132 as tb1_J0132"
        jS = jS & ",tb1.J0111 as tb1_J0111"
        jS = jS & ",tb1.NENDO as tb1_NENDO"
        jS = jS & ",tb1.TCD as tb1_TCD"
        jS = jS & ",tb1.HCD as tb1_HCD"
        jS = jS & ",tb1.J0232 as tb1_J0232"
        jS = jS & ",tb1.J0332 as tb1_J0332"
        jS = jS & ",tb1.J0432 as tb1_J0432"
        jS = jS & ",tb1.J0532 as tb1_J0532"
        jS = jS & ",tb1.J0121 as tb1_J0121"
        jS = jS & ",tb1.J0131 as tb1_J0131"
        jS = jS & ",tb1.J0211 as tb1_J0211"
        jS = jS & ",tb1.J0221 as tb1_J0221"
        jS = jS & ",tb1.J0231 as tb1_J0231"
        jS = jS & ",tb1.J0311 as tb1_J0311"
        jS = jS & ",tb1.J0321 as tb1_J0321"
        jS = jS & ",tb1.J0331 as tb1_J0331"
        jS = jS & ",tb1.J0411 as tb1_J0411"
        jS = jS & ",tb1.J0421 as tb1_J0421"
        jS = jS & ",tb1.J0431 as tb1_J0431"
        jS = jS & ",tb1.J0511 as tb1_J0511"
        jS = jS & ",tb1.J0521 as tb1_J0521"
        jS = jS & ",tb1.J0531 as tb1_J0531"
        jS = jS & ",tb1.J0133 as tb1_J0133"
        jS = jS & ",tb1.J0233 as tb1_J0233"
        jS = jS & ",tb1.J0333 as tb1_J0333"
        jS = jS & ",tb1.J0433 as tb1_J0433"
        jS = jS & ",tb1.J0533 as tb1_J0533"
        jS = jS & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        jS = jS & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        jS = jS & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        jS = jS & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        jS = jS & ", hm1.TNM as hm1_TNM"
        jS = jS & ", hm1.HNM as hm1_HNM"
        jS = jS & ", tm1.TNM as tm1_TNM"
        jS = jS & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        jS = jS & ", jm1.印刷F as jm1_印刷F"
        jS = jS & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        jS = jS & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        jS = jS & ", gm1.GENGO as gm1_GENGO"
        jS = jS & ", gm1.SDATE as gm1_SDATE"
        jS = jS & ", gm2.GENGO as gm2_GENGO"
        jS = jS & ", gm2.SDATE as gm2_SDATE"
        jS = jS & ", gm3.GENGO as gm3_GENGO"
        jS = jS & ", gm3.SDATE as gm3_SDATE"

        Dim wrk_jstuki As DateTime = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        jS = jS & ",'" & wrk_jstuki & "' as stuki" '請求月

        ' Matches J09005印_Print apart from the source table JISY10B and the report ID passed to
        ' PrintExec.
        jS = jS & " from JISY10B as tb1"
        jS = jS & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        jS = jS & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        jS = jS & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        jS = jS & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        jS = jS & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        jS = jS & " left join GENGO as gm3 on gm3.SDATE <= '" & wrk_jstuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & wrk_jstuki.ToString("yyyyMMdd") & "'"
        ' As with JISY10A, no DIV filter applies, so the insurer selection and the HCD range 1 to
        ' 299 are the only row limits besides year and prefecture.
        jS = jS _
             & "  where tb1.NENDO =  '" _
             & gﾈﾝﾄﾞ _
             & "'" _
             & "  and  tb1.TCD =  " _
             & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
             & "  and " _
             & " (" _
             & "(tb1.HCD =  " _
             & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
             & "  and   " _
             & gikbn1.ToString() _
             & " = 0)" _
             & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " _
             & gikbn1.ToString() _
             & "= 1)" _
             & ")" _
             & "  and  tb1.HCD between 001 and 299"
        jS = jS & " order by tb1.hcd"
        jS = jS & ";"

        Try

            ' PrintExec receives J09006印 as the report ID together with the SQL built above.
            If PrintExec("J09006印", jS) Then

                bRtn = True
            End If

        Catch ex As Exception
            ' The error message starts with J09006印, which identifies this report as the one that
            ' failed.
            Throw New Exception("J09006印" & ex.Message, ex)
        End Try

        ' Returns False when PrintExec reports failure without throwing.
        Return bRtn

    End Function

End Class
