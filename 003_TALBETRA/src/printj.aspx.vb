' Builds and runs the queries for three print jobs, each reading one source table (JISY11, JISK04B
' or JISK04) through the same joins and filters. Each join adds insurer and prefecture names, the
' 'J' status row from 状況F, and GENGO era rows. The filters are year, prefecture, insurer or
' selection flag, plus an HCD range. Each function reads the page-level values gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gikbn1 and the helper cm, so these must be set before any of
' them is called. The finished SQL text goes to PrintExec with a report name, and the function
' returns whether PrintExec succeeded.
Imports System.Data.OleDb
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports System.Environment
Imports Microsoft.Reporting.WebForms
Imports System.Drawing.Printing

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' J10印Print
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function J10印_Print() As Boolean
        ' The return value starts as False, so the function returns True only when PrintExec
        ' reports success.
        J10印_Print = False
        Dim strsQL As String = ""

        ' Every source column is aliased with a tb1_ prefix so it cannot clash with the same-named
        ' columns of the joined tables, such as TCD and HCD.
        strsQL = "select "
        strsQL += " tb1.J0011 as tb1_J0011"
        strsQL += ",tb1.J0021 as tb1_J0021"
        strsQL += ",tb1.J0031 as tb1_J0031"
        strsQL += ",tb1.J0041 as tb1_J0041"
        strsQL += ",tb1.J0042 as tb1_J0042"
        strsQL += ",tb1.J0051 as tb1_J0051"
        strsQL += ",tb1.J0052 as tb1_J0052"
        strsQL += ",tb1.J0061 as tb1_J0061"
        strsQL += ",tb1.J0062 as tb1_J0062"
        strsQL += ",tb1.NENDO as tb1_NENDO"
        strsQL += ",tb1.TCD as tb1_TCD"
        strsQL += ",tb1.HCD as tb1_HCD"
        strsQL += ",tb1.J0091 as tb1_J0091"
        strsQL += ",tb1.J0092 as tb1_J0092"
        strsQL += ",tb1.J0141 as tb1_J0141"
        strsQL += ",tb1.J0142 as tb1_J0142"
        strsQL += ",tb1.J0101 as tb1_J0101"
        strsQL += ",tb1.J0102 as tb1_J0102"
        strsQL += ",tb1.J0111 as tb1_J0111"
        strsQL += ",tb1.J0112 as tb1_J0112"
        strsQL += ",tb1.J0121 as tb1_J0121"
        strsQL += ",tb1.J0131 as tb1_J0131"
        strsQL += ",tb1.J0122 as tb1_J0122"
        strsQL += ",tb1.J0132 as tb1_J0132"
        strsQL += ",tb1.J0151 as tb1_J0151"
        strsQL += ",tb1.J0152 as tb1_J0152"
        strsQL += ",tb1.J0161 as tb1_J0161"
        strsQL += ",tb1.J0162 as tb1_J0162"
        strsQL += ",tb1.J0171 as tb1_J0171"
        strsQL += ",tb1.J0172 as tb1_J0172"
        strsQL += ",tb1.J0191 as tb1_J0191"
        strsQL += ",tb1.J0192 as tb1_J0192"
        strsQL += ",tb1.J0201 as tb1_J0201"
        strsQL += ",tb1.J0202 as tb1_J0202"
        strsQL += ",tb1.J0301 as tb1_J0301"
        strsQL += ",tb1.J0302 as tb1_J0302"

        ' These era-year labels are computed in .NET, stripped of spaces and inlined as quoted
        ' constants, so every row carries the same values. Here they cover two years before gﾈﾝﾄﾞ
        ' through one year after it.
        strsQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strsQL += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strsQL += ",'" & cm.GetWarekiR(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strsQL += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"

        strsQL += ", hm1.TNM as hm1_TNM"
        strsQL += ", hm1.HNM as hm1_HNM"
        strsQL += ", tm1.TNM as tm1_TNM"
        ' Prefers the old insurer code when it is positive, zero-padded to three digits. For
        ' example, oldhcd 0 with hcd 7 gives "007", while oldhcd 12 gives "012".
        strsQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strsQL += ", jm1.印刷F as jm1_印刷F"
        ' These jm1 columns are null when 状況F has no 'J' row for the year, prefecture and insurer.
        strsQL += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strsQL += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' The gm1, gm2 and gm3 columns are the eras containing gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and stuki
        ' respectively. They are null when no GENGO range contains the date.
        strsQL += ", gm1.GENGO as gm1_GENGO"
        strsQL += ", gm1.SDATE as gm1_SDATE"
        strsQL += ", gm2.GENGO as gm2_GENGO"
        strsQL += ", gm2.SDATE as gm2_SDATE"
        strsQL += ", gm3.GENGO as gm3_GENGO"
        strsQL += ", gm3.SDATE as gm3_SDATE"

        ' And binds tighter than Or, so the test is (1..299) or 0 or 999. For example, with gﾈﾝｹﾞﾂ
        ' = June, insurer 150 gives March (three months back), while insurer 400 gives April (two
        ' months back).
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' stuki is inlined using the default Date-to-string conversion, not the yyyyMMdd form that
        ' the gm3 join below uses.
        strsQL += ",'" & stuki & "' as stuki"

        strsQL += " from JISY11 as tb1"

        ' Left joins keep every matching source row even when its master rows are missing; the
        ' joined columns then come back null.
        strsQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strsQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping by every selected column collapses exact duplicates in 状況F. Distinct rows that
        ' share a key but differ in 印刷F or check time still each produce their own output row.
        strsQL += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' Dates are compared as yyyyMMdd text against SDATE and EDATE. Eight-digit text sorts the
        ' same way as the dates it encodes, so this finds the era whose range contains the date.
        strsQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strsQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strsQL += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' NENDO is compared with the default string form of gﾈﾝﾄﾞ.
        strsQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strsQL += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' With gikbn1 = 0, only the single insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is printed. With gikbn1 = 1, every
        ' insurer whose 保険者マスタ SEL is 1 is printed. Any other gikbn1 value matches neither branch
        ' and yields no rows.
        strsQL += " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " "
        strsQL += " and   " & gikbn1.ToString & " = 0)"
        strsQL += " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 "
        strsQL += " and   " & gikbn1.ToString & "= 1))"
        ' The literal 001 is the number 1, so this report covers HCD 1 through 299 only.
        strsQL += " and  tb1.HCD between 001 and 299"

        ' Rows come back in insurer-code order.
        strsQL += " order by tb1.hcd"
        strsQL += ";"


        ' Only PrintExec runs inside the Try block, so errors raised while building the SQL, such
        ' as in cm.GetWareki, propagate unwrapped.
        Try
            '印刷データ作成
            If PrintExec("J10印", strsQL) Then
                J10印_Print = True
            End If
        Catch ex As Exception
            ' Prefixes the report name to the message and keeps the original exception as
            ' InnerException.
            Throw New Exception("J10印" & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' JK44B印Print
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function JK44B印_Print() As Boolean
        ' As in J10印_Print, the result stays False unless PrintExec succeeds.
        JK44B印_Print = False
        Dim strsQL As String = ""

        strsQL = "select "
        ' Unlike J10印_Print, this query selects J0012 and the J007x and J008x pairs from JISK04B.
        strsQL += " tb1.HCD as tb1_HCD"
        strsQL += ",tb1.J0021 as tb1_J0021"
        strsQL += ",tb1.J0041 as tb1_J0041"
        strsQL += ",tb1.J0042 as tb1_J0042"
        strsQL += ",tb1.NENDO as tb1_NENDO"
        strsQL += ",tb1.TCD as tb1_TCD"
        strsQL += ",tb1.J0011 as tb1_J0011"
        strsQL += ",tb1.J0012 as tb1_J0012"
        strsQL += ",tb1.J0061 as tb1_J0061"
        strsQL += ",tb1.J0062 as tb1_J0062"
        strsQL += ",tb1.J0071 as tb1_J0071"
        strsQL += ",tb1.J0072 as tb1_J0072"
        strsQL += ",tb1.J0081 as tb1_J0081"
        strsQL += ",tb1.J0082 as tb1_J0082"
        strsQL += ",tb1.J0101 as tb1_J0101"
        strsQL += ",tb1.J0102 as tb1_J0102"

        ' The correlated subqueries read the same 保険者マスタ row that hm1 joins on, so HNAME matches
        ' hm1_HNM. Both HNAME and DIV are null when no master row exists.
        strsQL += ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"
        strsQL += ",(select DIV from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as DIV"

        ' This report inlines eleven era labels, from five years before gﾈﾝﾄﾞ to five years after,
        ' all produced by cm.GetWareki.
        strsQL += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strsQL += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strsQL += ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        strsQL += ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        strsQL += ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        strsQL += ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        strsQL += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strsQL += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strsQL += ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        strsQL += ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        strsQL += ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"


        strsQL += ", hm1.TNM as hm1_TNM"
        strsQL += ", hm1.HNM as hm1_HNM"
        strsQL += ", tm1.TNM as tm1_TNM"
        strsQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strsQL += ", jm1.印刷F as jm1_印刷F"
        strsQL += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strsQL += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strsQL += ", gm1.GENGO as gm1_GENGO"
        strsQL += ", gm1.SDATE as gm1_SDATE"
        strsQL += ", gm2.GENGO as gm2_GENGO"
        strsQL += ", gm2.SDATE as gm2_SDATE"
        strsQL += ", gm3.GENGO as gm3_GENGO"
        strsQL += ", gm3.SDATE as gm3_SDATE"

        ' stuki follows the same rule as in J10印_Print: three months before gﾈﾝｹﾞﾂ for insurer
        ' codes 0, 1 to 299 and 999, otherwise two months before.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        strsQL += ",'" & stuki & "' as stuki"

        ' The joins and filters below match J10印_Print; only the source table and the HCD range
        ' differ.
        strsQL += " from JISK04B as tb1"

        strsQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strsQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        strsQL += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        strsQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strsQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strsQL += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        strsQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strsQL += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        strsQL += " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " "
        strsQL += " and   " & gikbn1.ToString & " = 0)"
        strsQL += " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 "
        strsQL += " and   " & gikbn1.ToString & "= 1))"
        ' HCD 300 through 887 picks up where J10印's range of 1 through 299 ends, so the two
        ' reports never select the same insurer.
        strsQL += " and  tb1.HCD between 300 and 887"

        strsQL += " ORDER BY tb1.hcd "
        strsQL += ";"

        Try
            '印刷データ作成
            If PrintExec("JK44B印", strsQL) Then
                JK44B印_Print = True
            End If
        Catch ex As Exception
            ' Wraps failures with the JK44B印 prefix, keeping the original exception as
            ' InnerException.
            Throw New Exception("JK44B印" & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' JK44印Print
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function JK44印_Print() As Boolean
        ' As in the other print functions, the result stays False unless PrintExec succeeds.
        JK44印_Print = False
        Dim strsQL As String = ""

        strsQL = "select "
        ' J0002 to J0004 appear only in this report; J0004 is a date that drives the per-row era
        ' columns gm10_GENGO and gm10_WAREKI.
        strsQL += " tb1.J0002 as tb1_J0002"
        strsQL += ",tb1.J0003 as tb1_J0003"
        strsQL += ",tb1.J0004 as tb1_J0004"
        strsQL += ",tb1.HCD as tb1_HCD"
        strsQL += ",tb1.J0041 as tb1_J0041"
        strsQL += ",tb1.J0042 as tb1_J0042"
        strsQL += ",tb1.J0043 as tb1_J0043"
        strsQL += ",tb1.J0044 as tb1_J0044"
        strsQL += ",tb1.J0051 as tb1_J0051"
        strsQL += ",tb1.J0052 as tb1_J0052"
        strsQL += ",tb1.J0053 as tb1_J0053"
        strsQL += ",tb1.J0054 as tb1_J0054"
        strsQL += ",tb1.J0061 as tb1_J0061"
        strsQL += ",tb1.J0062 as tb1_J0062"
        strsQL += ",tb1.J0063 as tb1_J0063"
        strsQL += ",tb1.J0064 as tb1_J0064"
        strsQL += ",tb1.J0151 as tb1_J0151"
        strsQL += ",tb1.J0152 as tb1_J0152"
        strsQL += ",tb1.J0153 as tb1_J0153"
        strsQL += ",tb1.J0154 as tb1_J0154"
        strsQL += ",tb1.NENDO as tb1_NENDO"
        strsQL += ",tb1.TCD as tb1_TCD"
        strsQL += ",tb1.J0011 as tb1_J0011"
        strsQL += ",tb1.J0012 as tb1_J0012"
        strsQL += ",tb1.J0013 as tb1_J0013"
        strsQL += ",tb1.J0014 as tb1_J0014"
        strsQL += ",tb1.J0111 as tb1_J0111"
        strsQL += ",tb1.J0112 as tb1_J0112"
        strsQL += ",tb1.J0113 as tb1_J0113"
        strsQL += ",tb1.J0114 as tb1_J0114"
        strsQL += ",tb1.J0131 as tb1_J0131"
        strsQL += ",tb1.J0132 as tb1_J0132"
        strsQL += ",tb1.J0133 as tb1_J0133"
        strsQL += ",tb1.J0134 as tb1_J0134"


        strsQL += ",gm10.GENGO as gm10_GENGO"
        ' The era year is J0004's year minus SDATE's first four digits, plus one, with the month
        ' and day appended without zero padding. For example, J0004 = 2020-05-01 with SDATE
        ' 20190501 gives 2020 - 2019 + 1 = 2, so "2年5月1日".
        strsQL += ",to_char(to_number(to_char(tb1.J0004,'YYYY'),'9999') - to_number(substr(gm10.SDATE,1,4),'9999') + 1,'FM99年') || to_char(tb1.J0004,'FMMM月FMDD日') as gm10_WAREKI"

        ' Like JK44B印, this report adds HNAME and DIV from 保険者マスタ.
        strsQL += ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"
        strsQL += ",(select DIV from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as DIV"

        ' Only the current-year label uses cm.GetWarekiR; the ten surrounding years use
        ' cm.GetWareki.
        strsQL += ",'" & cm.GetWarekiR(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strsQL += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strsQL += ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        strsQL += ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        strsQL += ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        strsQL += ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        strsQL += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strsQL += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strsQL += ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        strsQL += ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        strsQL += ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        strsQL += ", hm1.TNM as hm1_TNM"
        strsQL += ", hm1.HNM as hm1_HNM"
        strsQL += ", tm1.TNM as tm1_TNM"
        strsQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strsQL += ", jm1.印刷F as jm1_印刷F"
        strsQL += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strsQL += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strsQL += ", gm1.GENGO as gm1_GENGO"
        strsQL += ", gm1.SDATE as gm1_SDATE"
        strsQL += ", gm2.GENGO as gm2_GENGO"
        strsQL += ", gm2.SDATE as gm2_SDATE"
        strsQL += ", gm3.GENGO as gm3_GENGO"
        strsQL += ", gm3.SDATE as gm3_SDATE"

        ' stuki uses the same three-month or two-month rule as the other reports.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        strsQL += ",'" & stuki & "' as stuki"

        strsQL += " from JISK04 as tb1"

        strsQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strsQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        strsQL += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        strsQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strsQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strsQL += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' Unlike gm1 to gm3, this join is evaluated per row, matching the era that contains that
        ' row's own J0004 date.
        strsQL += " left join GENGO As gm10 On gm10.SDATE <= to_char(tb1.J0004, 'YYYYMMDD') AND gm10.EDATE >= to_char(tb1.J0004, 'YYYYMMDD')"

        strsQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strsQL += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        strsQL += " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " "
        strsQL += " and   " & gikbn1.ToString & " = 0)"
        strsQL += " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 "
        strsQL += " and   " & gikbn1.ToString & "= 1))"
        ' HCD 1 through 887 spans both the J10印 and JK44B印 ranges.
        strsQL += " and  tb1.HCD between 001 and 887"

        strsQL += " ORDER BY tb1.hcd "
        strsQL += ";"


        Try
            '印刷データ作成
            If PrintExec("JK44印", strsQL) Then
                JK44印_Print = True
            End If
        Catch ex As Exception
            ' Wraps failures with the JK44印 prefix, keeping the original exception as
            ' InnerException.
            Throw New Exception("JK44印" & ex.Message, ex)
        End Try

    End Function

End Class
