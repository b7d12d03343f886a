' Builds one report query for each of five forms and hands each query, with its form name, to
' PrintExec, which runs the report. Every method reads the same page-level values: cm, gﾈﾝﾄﾞ,
' gﾈﾝｹﾞﾂ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. These values are pasted as literals into the SQL text,
' so they must be set before any of the methods is called. The methods do not call one another and
' can run in any order. They differ only in the form name, the fixed tb1.DIV filter and the
' JB04001/JB04002 value columns they select. Every other join, era label and status column is
' built the same way in each.
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Drawing.Imaging
Imports System.Data.OleDb
Imports System.Data.SqlClient 'ADD 2020/06/25
Imports Microsoft.Reporting.WebForms
Imports System.Math
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports CodeShain
Imports CodeShain.CodeVeldetia
Imports CodeShain.CodeESB
Imports System.Text.RegularExpressions
'ADD 2021/12/16
Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page
    'ADD 2023/02/08
    'ADD 2023/02/08
    'ADD 2023/05/10
    ''' <summary>
    ''' Builds the query for form JB413印 (rows with DIV 13) and sends it to PrintExec. cm, gﾈﾝﾄﾞ,
    ''' gﾈﾝｹﾞﾂ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ must be set before the call. The four Wareki columns
    ''' label the years from two before to one after gﾈﾝﾄﾞ, with spaces removed.
    ''' </summary>
    Public Function JB413印_Print() As Boolean
        ' The result stays False unless PrintExec reports success, so a failed print and a print
        ' that returned False look the same to the caller.
        JB413印_Print = False
        Dim strSQL As String = ""
        strSQL = "select "
        ' The tb1_ prefixes on the aliases keep the result columns apart from those of tb2 and the
        ' lookup tables that share the same base names.
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.JB0012 as tb1_JB0012"
        strSQL &= ",tb1.JB0013 as tb1_JB0013"
        strSQL &= ",tb1.JB0014 as tb1_JB0014"
        strSQL &= ",tb1.JB0015 as tb1_JB0015"
        ' This form reads only the 03 set of the JB04002 columns, while JB418印 reads the 01, 02
        ' and 03 sets.
        strSQL &= ",tb2.件数03 as tb2_件数03"
        strSQL &= ",tb2.JB001203 as tb2_JB001203"
        strSQL &= ",tb2.JB001303 as tb2_JB001303"
        strSQL &= ",tb2.JB001403 as tb2_JB001403"
        strSQL &= ",tb2.JB001503 as tb2_JB001503"
        'UPD 2022/04/23
        'Wareki02
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        'Wareki01
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        'Wareki
        strSQL &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        'Wareki1
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        'UPD 2022/04/23
        strSQL &= ", hm1.TNM as hm1_TNM"
        ' Because hm1 is a left join, the name columns are null when no insurer master row matches
        ' tb1's TCD and HCD. The tb1 row is still printed.
        strSQL &= ", hm1.HNM as hm1_HNM"
        strSQL &= ", tm1.TNM as tm1_TNM"
        ' This prefers a positive oldhcd over hcd and zero-pads the number to three digits, with
        ' FM stopping a leading blank. For example, oldhcd 7 gives "007", and oldhcd 0 with hcd 42
        ' gives "042". If hm1 is missing, both are null and the column is null.
        strSQL &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ' The status comes from the jm1 row with HCD 000 and DIV 'J' for the year and prefecture,
        ' so every insurer row on the form carries the same status values.
        strSQL &= ", jm1.印刷F as jm1_印刷F"
        strSQL &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' Only the time of day is kept, formatted as 24-hour HH:MI:SS. The check date is returned
        ' as stored.
        strSQL &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        'ADD 2021/05/29
        strSQL &= ", gm1.GENGO as gm1_GENGO"
        ' Each of gm1, gm2 and gm3 contributes its era name and start date, so the form can show
        ' the era for the fiscal year, the processing month and the target month.
        strSQL &= ", gm1.SDATE as gm1_SDATE"
        strSQL &= ", gm2.GENGO as gm2_GENGO"
        strSQL &= ", gm2.SDATE as gm2_SDATE"
        strSQL &= ", gm3.GENGO as gm3_GENGO"
        strSQL &= ", gm3.SDATE as gm3_SDATE"
        ' A code from 1 to 299, or exactly 0 or 999, sets the target month three months before
        ' gﾈﾝｹﾞﾂ. Any other code sets it two months before. For example, with gﾈﾝｹﾞﾂ 2023-06-01,
        ' code 150 gives 2023-03-01 and code 300 gives 2023-04-01. DateAdd clamps the day, so May
        ' 31 minus three months gives Feb 28.
        Dim sTaisyou As Date = IIf(((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999), DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The target month goes out through VB's default Date-to-string conversion, not the
        ' yyyyMMdd format used in the gm3 join below.
        strSQL &= ",'" & sTaisyou & "' as stuki"
        'ADD 2021/05/29
        strSQL &= " from JB04001 as tb1"
        ' HCD is not part of the match on tb2, so each tb1 row pairs with every tb2 row that
        ' shares its year, prefecture and division. tb1 rows with no such tb2 row are dropped.
        strSQL &= " inner join JB04002 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.DIV =  tb2.DIV01"
        ' The insurer master is matched on both prefecture and insurer code. The prefecture master
        ' below is matched on prefecture alone.
        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        ' If the prefecture master holds more than one row for a TCD, every result row is repeated
        ' once for each of those rows.
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        'UPD 2021/05/29
        strSQL &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        'UPD 2021/05/29
        'ADD 2021/05/29
        'UPD 2023/02/21
        strSQL &=
                " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' Each GENGO join picks the era whose SDATE to EDATE range contains the date, compared as
        ' yyyyMMdd strings. Eight-digit strings order the same way as the dates they encode. If no
        ' era covers the date, the columns are null. If ranges overlap, rows repeat.
        strSQL &=
                " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' This uses the target month from sTaisyou, so the era can differ from gm2 when the target
        ' month falls before an era's start date.
        strSQL &=
            " left join GENGO as gm3 on gm3.SDATE <= '" & sTaisyou.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & sTaisyou.ToString("yyyyMMdd") & "'"
        'ADD 2021/05/29
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " 'UPD 2023/02/21
        ' The prefecture code goes in unquoted, as a numeric literal. The year above goes in as a
        ' quoted string built from gﾈﾝﾄﾞ.
        strSQL &= " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        ' DIV selects which block of JB04001 rows this form prints. The same value also picks the
        ' tb2 rows through the DIV01 join.
        strSQL &= " and  tb1.DIV = 13"
        ' Year and prefecture are fixed by the WHERE clause, so in effect the rows come out in
        ' insurer-code order.
        strSQL &= " ORDER BY "
        strSQL &= " tb1.NENDO ASC"
        strSQL &= ",tb1.TCD ASC"
        strSQL &= ",tb1.HCD ASC"
        'ADD 2022/01/21
        strSQL &= ";"
        Try
            ' PrintExec receives the form name along with the finished SQL, including the trailing
            ' semicolon. Its True result is the only path to a True return.
            If PrintExec("JB413印", strSQL) = True Then
                JB413印_Print = True
            Else

            End If
        Catch ex As Exception
            ' The form name is put directly in front of the original message, and the original
            ' exception is kept as the inner exception. Callers therefore see which form failed,
            ' but the failure is never turned into a False return.
            Throw New Exception("JB413印" & ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Prints form JB414印 from tb1 rows with DIV 14. It reads the JB0016/JB0017 columns where
    ''' JB413印 reads JB0014/JB0015, and uses the same page-level inputs, joins and target-month
    ''' rule.
    ''' </summary>
    Public Function JB414印_Print() As Boolean
        JB414印_Print = False
        Dim strSQL As String = ""
        strSQL = "select "
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.JB0012 as tb1_JB0012"
        strSQL &= ",tb1.JB0013 as tb1_JB0013"
        ' JB0017 is selected before JB0016, and that column order is carried into the tb2 columns
        ' as well.
        strSQL &= ",tb1.JB0017 as tb1_JB0017"
        strSQL &= ",tb1.JB0016 as tb1_JB0016"
        strSQL &= ",tb2.件数03 as tb2_件数03"
        strSQL &= ",tb2.JB001203 as tb2_JB001203"
        strSQL &= ",tb2.JB001303 as tb2_JB001303"
        strSQL &= ",tb2.JB001603 as tb2_JB001603"
        strSQL &= ",tb2.JB001703 as tb2_JB001703"
        'UPD 2022/04/23
        'Wareki02
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        'Wareki01
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        'Wareki
        strSQL &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        'Wareki1
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        'UPD 2022/04/23
        strSQL &= ", hm1.TNM as hm1_TNM"
        strSQL &= ", hm1.HNM as hm1_HNM"
        strSQL &= ", tm1.TNM as tm1_TNM"
        strSQL &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSQL &= ", jm1.印刷F as jm1_印刷F"
        strSQL &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSQL &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        'ADD 2021/05/29
        strSQL &= ", gm1.GENGO as gm1_GENGO"
        strSQL &= ", gm1.SDATE as gm1_SDATE"
        strSQL &= ", gm2.GENGO as gm2_GENGO"
        strSQL &= ", gm2.SDATE as gm2_SDATE"
        strSQL &= ", gm3.GENGO as gm3_GENGO"
        strSQL &= ", gm3.SDATE as gm3_SDATE"
        ' With a code of 999 and gﾈﾝｹﾞﾂ 2024-01-15, the target month is 2023-10-15, so gm3 looks
        ' up the era for 20231015.
        Dim sTaisyou As Date = IIf(((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999), DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        strSQL &= ",'" & sTaisyou & "' as stuki"
        'ADD 2021/05/29
        strSQL &= " from JB04001 as tb1"
        ' As in JB413印_Print, tb2 is joined without HCD, so its period-03 values are the same on
        ' every insurer row of the year and prefecture.
        strSQL &= " inner join JB04002 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.DIV =  tb2.DIV01"
        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        'UPD 2021/05/29
        strSQL &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        'UPD 2021/05/29
        'ADD 2021/05/29
        'UPD 2023/02/21
        strSQL &=
                " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL &=
                " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL &=
            " left join GENGO as gm3 on gm3.SDATE <= '" & sTaisyou.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & sTaisyou.ToString("yyyyMMdd") & "'"
        'ADD 2021/05/29
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " 'UPD 2023/02/21
        strSQL &= " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        ' Apart from the form name, this DIV value is the only difference between this query and
        ' JB415印's.
        strSQL &= " and  tb1.DIV = 14"
        strSQL &= " ORDER BY "
        strSQL &= " tb1.NENDO ASC"
        strSQL &= ",tb1.TCD ASC"
        strSQL &= ",tb1.HCD ASC"
        'ADD 2022/01/21
        strSQL &= ";"
        Try
            ' Returns True only when PrintExec returns True. A False from PrintExec leaves the
            ' initial False in place.
            If PrintExec("JB414印", strSQL) = True Then
                JB414印_Print = True
            Else

            End If
        Catch ex As Exception
            ' The rethrown message starts with this form's name, so a failure can be told apart
            ' from the other forms' failures.
            Throw New Exception("JB414印" & ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Prints form JB415印 from tb1 rows with DIV 15. It selects the same columns as JB414印_Print,
    ''' and the same inputs must be set beforehand.
    ''' </summary>
    Public Function JB415印_Print() As Boolean
        JB415印_Print = False
        Dim strSQL As String = ""
        strSQL = "select "
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.JB0012 as tb1_JB0012"
        strSQL &= ",tb1.JB0013 as tb1_JB0013"
        strSQL &= ",tb1.JB0017 as tb1_JB0017"
        strSQL &= ",tb1.JB0016 as tb1_JB0016"
        strSQL &= ",tb2.件数03 as tb2_件数03"
        strSQL &= ",tb2.JB001203 as tb2_JB001203"
        strSQL &= ",tb2.JB001303 as tb2_JB001303"
        strSQL &= ",tb2.JB001603 as tb2_JB001603"
        strSQL &= ",tb2.JB001703 as tb2_JB001703"
        'UPD 2022/04/23
        'Wareki02
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        'Wareki01
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        'Wareki
        strSQL &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        'Wareki1
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        'UPD 2022/04/23
        strSQL &= ", hm1.TNM as hm1_TNM"
        strSQL &= ", hm1.HNM as hm1_HNM"
        strSQL &= ", tm1.TNM as tm1_TNM"
        strSQL &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSQL &= ", jm1.印刷F as jm1_印刷F"
        strSQL &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSQL &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        'ADD 2021/05/29
        strSQL &= ", gm1.GENGO as gm1_GENGO"
        strSQL &= ", gm1.SDATE as gm1_SDATE"
        strSQL &= ", gm2.GENGO as gm2_GENGO"
        strSQL &= ", gm2.SDATE as gm2_SDATE"
        strSQL &= ", gm3.GENGO as gm3_GENGO"
        strSQL &= ", gm3.SDATE as gm3_SDATE"
        Dim sTaisyou As Date = IIf(((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999), DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        strSQL &= ",'" & sTaisyou & "' as stuki"
        'ADD 2021/05/29
        strSQL &= " from JB04001 as tb1"
        strSQL &= " inner join JB04002 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.DIV =  tb2.DIV01"
        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        'UPD 2021/05/29
        strSQL &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        'UPD 2021/05/29
        'ADD 2021/05/29
        'UPD 2023/02/21
        strSQL &=
                " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL &=
                " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL &=
            " left join GENGO as gm3 on gm3.SDATE <= '" & sTaisyou.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & sTaisyou.ToString("yyyyMMdd") & "'"
        'ADD 2021/05/29
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " 'UPD 2023/02/21
        strSQL &= " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        ' The DIV 15 rows are joined to tb2 rows whose DIV01 is also 15.
        strSQL &= " and  tb1.DIV = 15"
        strSQL &= " ORDER BY "
        strSQL &= " tb1.NENDO ASC"
        strSQL &= ",tb1.TCD ASC"
        strSQL &= ",tb1.HCD ASC"
        'ADD 2022/01/21
        strSQL &= ";"
        Try
            If PrintExec("JB415印", strSQL) = True Then
                JB415印_Print = True
            Else

            End If
        Catch ex As Exception
            Throw New Exception("JB415印" & ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Prints form JB417印 from tb1 rows with DIV 17. Of the value columns, it selects only JB0012
    ''' and the tb2 period-03 count and JB0012 value, while keeping the same era, status and insurer
    ''' columns.
    ''' </summary>
    Public Function JB417印_Print() As Boolean
        JB417印_Print = False
        Dim strSQL As String = ""
        strSQL = "select "
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        ' Only the JB0012 value is read from tb1 here. The JB0013 to JB0017 columns are not part
        ' of this form's result.
        strSQL &= ",tb1.JB0012 as tb1_JB0012"
        strSQL &= ",tb2.件数03 as tb2_件数03"
        strSQL &= ",tb2.JB001203 as tb2_JB001203"
        'UPD 2022/04/23
        'Wareki02
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        'Wareki01
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        'Wareki
        strSQL &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        'Wareki1
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        'UPD 2022/04/23
        strSQL &= ", hm1.TNM as hm1_TNM"
        strSQL &= ", hm1.HNM as hm1_HNM"
        strSQL &= ", tm1.TNM as tm1_TNM"
        strSQL &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSQL &= ", jm1.印刷F as jm1_印刷F"
        strSQL &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSQL &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        'ADD 2021/05/29
        strSQL &= ", gm1.GENGO as gm1_GENGO"
        strSQL &= ", gm1.SDATE as gm1_SDATE"
        strSQL &= ", gm2.GENGO as gm2_GENGO"
        strSQL &= ", gm2.SDATE as gm2_SDATE"
        strSQL &= ", gm3.GENGO as gm3_GENGO"
        strSQL &= ", gm3.SDATE as gm3_SDATE"
        Dim sTaisyou As Date = IIf(((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999), DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        strSQL &= ",'" & sTaisyou & "' as stuki"
        'ADD 2021/05/29
        strSQL &= " from JB04001 as tb1"
        strSQL &= " inner join JB04002 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.DIV =  tb2.DIV01"
        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        'UPD 2021/05/29
        strSQL &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        'UPD 2021/05/29
        'ADD 2021/05/29
        'UPD 2023/02/21
        strSQL &=
                " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL &=
                " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL &=
            " left join GENGO as gm3 on gm3.SDATE <= '" & sTaisyou.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & sTaisyou.ToString("yyyyMMdd") & "'"
        'ADD 2021/05/29
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " 'UPD 2023/02/21
        strSQL &= " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        strSQL &= " and  tb1.DIV = 17"
        strSQL &= " ORDER BY "
        strSQL &= " tb1.NENDO ASC"
        strSQL &= ",tb1.TCD ASC"
        strSQL &= ",tb1.HCD ASC"
        'ADD 2022/01/21
        strSQL &= ";"
        Try
            If PrintExec("JB417印", strSQL) = True Then
                JB417印_Print = True
            Else

            End If
        Catch ex As Exception
            Throw New Exception("JB417印" & ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Prints form JB418印 from tb1 rows with DIV 18. It selects tb1's JB0012 to JB0015 together
    ''' with all three tb2 periods, 01 to 03, for each of those columns and for the counts.
    ''' </summary>
    Public Function JB418印_Print() As Boolean
        JB418印_Print = False
        Dim strSQL As String = ""
        strSQL = "select "
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.JB0012 as tb1_JB0012"
        strSQL &= ",tb1.JB0013 as tb1_JB0013"
        strSQL &= ",tb1.JB0014 as tb1_JB0014"
        strSQL &= ",tb1.JB0015 as tb1_JB0015"
        ' The counts for periods 01, 02 and 03 come before the value columns, and each value
        ' column is then listed for periods 01, 02 and 03 in turn. That gives twelve tb2 value
        ' columns plus three counts.
        strSQL &= ",tb2.件数01 as tb2_件数01"
        strSQL &= ",tb2.件数02 as tb2_件数02"
        strSQL &= ",tb2.件数03 as tb2_件数03"
        strSQL &= ",tb2.JB001201 as tb2_JB001201"
        strSQL &= ",tb2.JB001202 as tb2_JB001202"
        strSQL &= ",tb2.JB001203 as tb2_JB001203"
        strSQL &= ",tb2.JB001301 as tb2_JB001301"
        strSQL &= ",tb2.JB001302 as tb2_JB001302"
        strSQL &= ",tb2.JB001303 as tb2_JB001303"
        strSQL &= ",tb2.JB001401 as tb2_JB001401"
        strSQL &= ",tb2.JB001402 as tb2_JB001402"
        strSQL &= ",tb2.JB001403 as tb2_JB001403"
        strSQL &= ",tb2.JB001501 as tb2_JB001501"
        strSQL &= ",tb2.JB001502 as tb2_JB001502"
        strSQL &= ",tb2.JB001503 as tb2_JB001503"
        'UPD 2022/04/23
        'Wareki02
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        'Wareki01
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        'Wareki
        strSQL &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        'Wareki1
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        'UPD 2022/04/23
        strSQL &= ", hm1.TNM as hm1_TNM"
        strSQL &= ", hm1.HNM as hm1_HNM"
        strSQL &= ", tm1.TNM as tm1_TNM"
        strSQL &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSQL &= ", jm1.印刷F as jm1_印刷F"
        strSQL &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSQL &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        'ADD 2021/05/29
        strSQL &= ", gm1.GENGO as gm1_GENGO"
        strSQL &= ", gm1.SDATE as gm1_SDATE"
        strSQL &= ", gm2.GENGO as gm2_GENGO"
        strSQL &= ", gm2.SDATE as gm2_SDATE"
        strSQL &= ", gm3.GENGO as gm3_GENGO"
        strSQL &= ", gm3.SDATE as gm3_SDATE"
        Dim sTaisyou As Date = IIf(((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999), DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        strSQL &= ",'" & sTaisyou & "' as stuki"
        'ADD 2021/05/29
        strSQL &= " from JB04001 as tb1"
        strSQL &= " inner join JB04002 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.DIV =  tb2.DIV01"
        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        'UPD 2021/05/29
        strSQL &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='J'"
        'UPD 2021/05/29
        'ADD 2021/05/29
        'UPD 2023/02/21
        strSQL &=
                " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL &=
                " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL &=
            " left join GENGO as gm3 on gm3.SDATE <= '" & sTaisyou.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & sTaisyou.ToString("yyyyMMdd") & "'"
        'ADD 2021/05/29
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " 'UPD 2023/02/21
        strSQL &= " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        ' The DIV 18 rows are the only ones that read the 01 and 02 period columns of tb2. The
        ' other four forms read period 03 only.
        strSQL &= " and  tb1.DIV = 18"
        strSQL &= " ORDER BY "
        strSQL &= " tb1.NENDO ASC"
        strSQL &= ",tb1.TCD ASC"
        strSQL &= ",tb1.HCD ASC"
        'ADD 2022/01/21
        strSQL &= ";"
        Try
            ' The failure path matches the other methods: a False from PrintExec returns False,
            ' and any exception is rethrown with the JB418印 prefix.
            If PrintExec("JB418印", strSQL) = True Then
                JB418印_Print = True
            Else

            End If
        Catch ex As Exception
            Throw New Exception("JB418印" & ex.Message, ex)
        End Try
    End Function
End Class
