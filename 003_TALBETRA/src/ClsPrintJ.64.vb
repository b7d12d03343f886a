' Builds one report query per method and hands it, with a report name, to PrintExec, which does
' the printing and reports success. Both methods read only shared values (gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gikbn1) and the helper cm, so these must be set before either is
' called. The two SELECTs are identical except for the DIV filter and the report name. The query
' has one row per JISY061 record, joined to several masters and a status table. It also carries
' constant heading values computed in VB.
Imports System.Data.OleDb
Imports Microsoft.Reporting.WebForms

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Prints the DIV 01 rows. Returns True only when PrintExec succeeds; otherwise the Boolean
    ''' return value keeps its default of False. Exceptions are rethrown with the report name in
    ''' front.
    ''' </summary>
    Public Function J0501H印_Print() As Boolean
        ' Holds PrintExec's result and starts False, so a False from PrintExec leaves the function
        ' result unset.
        Dim fc As Boolean = False
        Dim strSQL As String = ""
        ' The SELECT list is built first, then FROM, WHERE and ORDER BY, by appending in that
        ' order. Each tb1 column gets a tb1_ alias so names stay unique next to the hm1_, tm1_,
        ' jm1_ and gm columns.
        strSQL = "select "
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.J0011 as tb1_J0011"
        strSQL &= ",tb1.J0012 as tb1_J0012"
        strSQL &= ",tb1.J0013 as tb1_J0013"
        strSQL &= ",tb1.J0016 as tb1_J0016"
        strSQL &= ",tb1.J0021 as tb1_J0021"
        strSQL &= ",tb1.J0022 as tb1_J0022"
        strSQL &= ",tb1.J0023 as tb1_J0023"
        strSQL &= ",tb1.J0026 as tb1_J0026"
        strSQL &= ",tb1.J0032 as tb1_J0032"
        strSQL &= ",tb1.J0042 as tb1_J0042"
        strSQL &= ",tb1.J0051 as tb1_J0051"
        strSQL &= ",tb1.J0052 as tb1_J0052"
        strSQL &= ",tb1.J0053 as tb1_J0053"
        strSQL &= ",tb1.J0056 as tb1_J0056"
        strSQL &= ",tb1.J0061 as tb1_J0061"
        strSQL &= ",tb1.J0062 as tb1_J0062"
        strSQL &= ",tb1.J0063 as tb1_J0063"
        strSQL &= ",tb1.J0066 as tb1_J0066"
        strSQL &= ",tb1.J0071 as tb1_J0071"
        strSQL &= ",tb1.J0072 as tb1_J0072"
        strSQL &= ",tb1.J0073 as tb1_J0073"
        strSQL &= ",tb1.J0076 as tb1_J0076"
        strSQL &= ",tb1.J0081 as tb1_J0081"
        strSQL &= ",tb1.J0082 as tb1_J0082"
        strSQL &= ",tb1.J0083 as tb1_J0083"
        strSQL &= ",tb1.J0086 as tb1_J0086"
        strSQL &= ",tb1.J0091 as tb1_J0091"
        strSQL &= ",tb1.J0092 as tb1_J0092"
        strSQL &= ",tb1.J0093 as tb1_J0093"
        strSQL &= ",tb1.J0096 as tb1_J0096"
        strSQL &= ",tb1.J0101 as tb1_J0101"
        strSQL &= ",tb1.J0102 as tb1_J0102"
        strSQL &= ",tb1.J0103 as tb1_J0103"
        strSQL &= ",tb1.J0106 as tb1_J0106"
        strSQL &= ",tb1.J0111 as tb1_J0111"
        strSQL &= ",tb1.J0112 as tb1_J0112"
        strSQL &= ",tb1.J0113 as tb1_J0113"
        strSQL &= ",tb1.J0114 as tb1_J0114"
        strSQL &= ",tb1.J0115 as tb1_J0115"
        strSQL &= ",tb1.J0121 as tb1_J0121"
        strSQL &= ",tb1.J0122 as tb1_J0122"
        strSQL &= ",tb1.J0123 as tb1_J0123"
        strSQL &= ",tb1.J0124 as tb1_J0124"
        strSQL &= ",tb1.J0125 as tb1_J0125"
        strSQL &= ",tb1.J0132 as tb1_J0132"
        strSQL &= ",tb1.J0142 as tb1_J0142"
        strSQL &= ",tb1.J0151 as tb1_J0151"
        strSQL &= ",tb1.J0152 as tb1_J0152"
        strSQL &= ",tb1.J0153 as tb1_J0153"
        strSQL &= ",tb1.J0154 as tb1_J0154"
        strSQL &= ",tb1.J0155 as tb1_J0155"
        strSQL &= ",tb1.J0161 as tb1_J0161"
        strSQL &= ",tb1.J0162 as tb1_J0162"
        strSQL &= ",tb1.J0163 as tb1_J0163"
        strSQL &= ",tb1.J0164 as tb1_J0164"
        strSQL &= ",tb1.J0165 as tb1_J0165"
        strSQL &= ",tb1.J0171 as tb1_J0171"
        strSQL &= ",tb1.J0172 as tb1_J0172"
        strSQL &= ",tb1.J0173 as tb1_J0173"
        strSQL &= ",tb1.J0174 as tb1_J0174"
        strSQL &= ",tb1.J0175 as tb1_J0175"
        strSQL &= ",tb1.J0181 as tb1_J0181"
        strSQL &= ",tb1.J0182 as tb1_J0182"
        strSQL &= ",tb1.J0183 as tb1_J0183"
        strSQL &= ",tb1.J0184 as tb1_J0184"
        strSQL &= ",tb1.J0185 as tb1_J0185"
        strSQL &= ",tb1.J0191 as tb1_J0191"
        strSQL &= ",tb1.J0192 as tb1_J0192"
        strSQL &= ",tb1.J0193 as tb1_J0193"
        strSQL &= ",tb1.J0194 as tb1_J0194"
        strSQL &= ",tb1.J0195 as tb1_J0195"
        strSQL &= ",tb1.J0201 as tb1_J0201"
        strSQL &= ",tb1.J0202 as tb1_J0202"
        strSQL &= ",tb1.J0203 as tb1_J0203"
        strSQL &= ",tb1.J0204 as tb1_J0204"
        strSQL &= ",tb1.J0205 as tb1_J0205"
        ' A correlated subquery on the same keys as the hm1 join, so HNAME holds the same name as
        ' hm1_HNM.
        strSQL &= ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"

        '表題用追加
        strSQL &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        ' Wareki1 to Wareki5 are gﾈﾝﾄﾞ moved forward by one to five years. Wareki01 to Wareki05
        ' further down are the same date moved back by one to five years, giving eleven heading
        ' values centred on gﾈﾝﾄﾞ.
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"

        ' Negative offsets give earlier years; for example, -3 is gﾈﾝﾄﾞ three years back.
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"


        strSQL &= ", hm1.TNM as hm1_TNM"
        strSQL &= ", hm1.HNM as hm1_HNM"
        strSQL &= ", tm1.TNM as tm1_TNM"
        ' Yields a three-digit code with leading zeros. An oldhcd of 7 gives '007'. An oldhcd of 0
        ' or null falls back to hcd, so hcd 45 gives '045'. FM stops to_char from adding a leading
        ' blank.
        strSQL &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSQL &= ", jm1.印刷F as jm1_印刷F"
        strSQL &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' Formats the check time as 24-hour text so the report receives a ready string.
        strSQL &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strSQL &= ", gm1.GENGO as gm1_GENGO"
        strSQL &= ", gm1.SDATE as gm1_SDATE"
        strSQL &= ", gm2.GENGO as gm2_GENGO"
        strSQL &= ", gm2.SDATE as gm2_SDATE"
        strSQL &= ", gm3.GENGO as gm3_GENGO"
        strSQL &= ", gm3.SDATE as gm3_SDATE"
        ' VB's And binds tighter than Or, so the test reads (1 to 299) or 0 or 999. Those numbers
        ' go back three months from gﾈﾝｹﾞﾂ and any other number goes back two. For example, 150
        ' moves month 6 back to month 3, while 400 gives month 4. DateAdd clamps the day to the
        ' end of a shorter month.
        Dim cnvdate As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' cnvdate is embedded using the default Date-to-text conversion. The gm3 join below uses
        ' the yyyyMMdd form of the same date instead.
        strSQL &= ",'" & cnvdate & "' as stuki"


        ' All joins are LEFT, so a JISY061 row is kept even when a master, status or era row is
        ' missing; those columns then come back null.
        strSQL &= " from JISY061 as tb1"
        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The GROUP BY over every selected column makes jm1 a distinct list. If 状況F has several
        ' distinct print or check combinations for one NENDO, TCD and HCD under DIV 'J', the tb1
        ' row appears once per combination.
        strSQL &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' Each GENGO join picks the row whose SDATE to EDATE range contains a date. gm1 uses
        ' gﾈﾝﾄﾞ, gm2 uses gﾈﾝｹﾞﾂ and gm3 uses cnvdate. The dates are compared as yyyyMMdd text,
        ' which sorts in date order.
        strSQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & cnvdate.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & cnvdate.ToString("yyyyMMdd") & "'"

        ' NENDO is compared against gﾈﾝﾄﾞ converted to text by default conversion, unlike the
        ' yyyyMMdd form used in the joins.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL &= " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' gikbn1 picks the mode. With 0, only the single HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is taken. With
        ' 1, every HCD whose master SEL is 1 is taken. Any other value makes both branches false
        ' and returns no rows.
        strSQL &= " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)"
        strSQL &= " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))"
        ' Applies on top of either mode. With gikbn1 = 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 150, no row can match.
        strSQL &= "  and  tb1.HCD between 300 and 887 "
        ' This is the only filter that differs from J0501印_Print, which uses 00 here.
        strSQL &= " and  tb1.DIV = 01"
        ' Rows reach the report in ascending HCD order.
        strSQL &= " order by tb1.hcd"


        strSQL &= ";"
        Try
            ' The report name passed here must match the one used in the error text below.
            fc = PrintExec("J0501H印", strSQL)
            If fc Then
                J0501H印_Print = True
            End If
        Catch ex As Exception
            ' The report name is joined directly to the original message with no separator, and
            ' the original exception is kept as the inner exception.
            Throw New Exception("J0501H印" + ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Prints the DIV 00 rows through PrintExec under the name J0501印. It follows the same return
    ''' and exception pattern as J0501H印_Print and builds the same query.
    ''' </summary>
    Public Function J0501印_Print() As Boolean
        ' Starts False so the function result stays False unless PrintExec reports success.
        Dim fc As Boolean = False
        Dim strSQL As String = ""
        ' The column list, aliases and subquery name match J0501H印_Print exactly, so a column
        ' added to one report needs the same change here.
        strSQL = "select "
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.J0011 as tb1_J0011"
        strSQL &= ",tb1.J0012 as tb1_J0012"
        strSQL &= ",tb1.J0013 as tb1_J0013"
        strSQL &= ",tb1.J0016 as tb1_J0016"
        strSQL &= ",tb1.J0021 as tb1_J0021"
        strSQL &= ",tb1.J0022 as tb1_J0022"
        strSQL &= ",tb1.J0023 as tb1_J0023"
        strSQL &= ",tb1.J0026 as tb1_J0026"
        strSQL &= ",tb1.J0032 as tb1_J0032"
        strSQL &= ",tb1.J0042 as tb1_J0042"
        strSQL &= ",tb1.J0051 as tb1_J0051"
        strSQL &= ",tb1.J0052 as tb1_J0052"
        strSQL &= ",tb1.J0053 as tb1_J0053"
        strSQL &= ",tb1.J0056 as tb1_J0056"
        strSQL &= ",tb1.J0061 as tb1_J0061"
        strSQL &= ",tb1.J0062 as tb1_J0062"
        strSQL &= ",tb1.J0063 as tb1_J0063"
        strSQL &= ",tb1.J0066 as tb1_J0066"
        strSQL &= ",tb1.J0071 as tb1_J0071"
        strSQL &= ",tb1.J0072 as tb1_J0072"
        strSQL &= ",tb1.J0073 as tb1_J0073"
        strSQL &= ",tb1.J0076 as tb1_J0076"
        strSQL &= ",tb1.J0081 as tb1_J0081"
        strSQL &= ",tb1.J0082 as tb1_J0082"
        strSQL &= ",tb1.J0083 as tb1_J0083"
        strSQL &= ",tb1.J0086 as tb1_J0086"
        strSQL &= ",tb1.J0091 as tb1_J0091"
        strSQL &= ",tb1.J0092 as tb1_J0092"
        strSQL &= ",tb1.J0093 as tb1_J0093"
        strSQL &= ",tb1.J0096 as tb1_J0096"
        strSQL &= ",tb1.J0101 as tb1_J0101"
        strSQL &= ",tb1.J0102 as tb1_J0102"
        strSQL &= ",tb1.J0103 as tb1_J0103"
        strSQL &= ",tb1.J0106 as tb1_J0106"
        strSQL &= ",tb1.J0111 as tb1_J0111"
        strSQL &= ",tb1.J0112 as tb1_J0112"
        strSQL &= ",tb1.J0113 as tb1_J0113"
        strSQL &= ",tb1.J0114 as tb1_J0114"
        strSQL &= ",tb1.J0115 as tb1_J0115"
        strSQL &= ",tb1.J0121 as tb1_J0121"
        strSQL &= ",tb1.J0122 as tb1_J0122"
        strSQL &= ",tb1.J0123 as tb1_J0123"
        strSQL &= ",tb1.J0124 as tb1_J0124"
        strSQL &= ",tb1.J0125 as tb1_J0125"
        strSQL &= ",tb1.J0132 as tb1_J0132"
        strSQL &= ",tb1.J0142 as tb1_J0142"
        strSQL &= ",tb1.J0151 as tb1_J0151"
        strSQL &= ",tb1.J0152 as tb1_J0152"
        strSQL &= ",tb1.J0153 as tb1_J0153"
        strSQL &= ",tb1.J0154 as tb1_J0154"
        strSQL &= ",tb1.J0155 as tb1_J0155"
        strSQL &= ",tb1.J0161 as tb1_J0161"
        strSQL &= ",tb1.J0162 as tb1_J0162"
        strSQL &= ",tb1.J0163 as tb1_J0163"
        strSQL &= ",tb1.J0164 as tb1_J0164"
        strSQL &= ",tb1.J0165 as tb1_J0165"
        strSQL &= ",tb1.J0171 as tb1_J0171"
        strSQL &= ",tb1.J0172 as tb1_J0172"
        strSQL &= ",tb1.J0173 as tb1_J0173"
        strSQL &= ",tb1.J0174 as tb1_J0174"
        strSQL &= ",tb1.J0175 as tb1_J0175"
        strSQL &= ",tb1.J0181 as tb1_J0181"
        strSQL &= ",tb1.J0182 as tb1_J0182"
        strSQL &= ",tb1.J0183 as tb1_J0183"
        strSQL &= ",tb1.J0184 as tb1_J0184"
        strSQL &= ",tb1.J0185 as tb1_J0185"
        strSQL &= ",tb1.J0191 as tb1_J0191"
        strSQL &= ",tb1.J0192 as tb1_J0192"
        strSQL &= ",tb1.J0193 as tb1_J0193"
        strSQL &= ",tb1.J0194 as tb1_J0194"
        strSQL &= ",tb1.J0195 as tb1_J0195"
        strSQL &= ",tb1.J0201 as tb1_J0201"
        strSQL &= ",tb1.J0202 as tb1_J0202"
        strSQL &= ",tb1.J0203 as tb1_J0203"
        strSQL &= ",tb1.J0204 as tb1_J0204"
        strSQL &= ",tb1.J0205 as tb1_J0205"
        strSQL &= ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"

        '表題用追加
        strSQL &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"

        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        strSQL &= ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"


        strSQL &= ", hm1.TNM as hm1_TNM"
        strSQL &= ", hm1.HNM as hm1_HNM"
        strSQL &= ", tm1.TNM as tm1_TNM"
        ' Same three-digit code as in J0501H印_Print: oldhcd when it is above 0, otherwise hcd, so
        ' hcd 45 gives '045'.
        strSQL &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSQL &= ", jm1.印刷F as jm1_印刷F"
        strSQL &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSQL &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strSQL &= ", gm1.GENGO as gm1_GENGO"
        strSQL &= ", gm1.SDATE as gm1_SDATE"
        strSQL &= ", gm2.GENGO as gm2_GENGO"
        strSQL &= ", gm2.SDATE as gm2_SDATE"
        strSQL &= ", gm3.GENGO as gm3_GENGO"
        strSQL &= ", gm3.SDATE as gm3_SDATE"
        ' Same rule as in J0501H印_Print: numbers 1 to 299, 0 and 999 go back three months from
        ' gﾈﾝｹﾞﾂ, and all others go back two.
        Dim cnvdate As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        strSQL &= ",'" & cnvdate & "' as stuki"


        strSQL &= " from JISY061 as tb1"
        strSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The same distinct status list joined on DIV 'J'. Several distinct combinations for one
        ' key repeat the tb1 row.
        strSQL &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        strSQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' gm3 must use the same cnvdate that was emitted as stuki, so both stay consistent.
        strSQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & cnvdate.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & cnvdate.ToString("yyyyMMdd") & "'"

        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL &= " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' With gikbn1 = 0, only the HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is taken. With 1, every HCD with SEL
        ' 1 is taken. Any other value returns nothing.
        strSQL &= " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)"
        strSQL &= " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))"
        ' Limits both modes to HCD 300 to 887.
        strSQL &= "  and  tb1.HCD between 300 and 887 "
        ' DIV 00 is the only filter that separates this report from the DIV 01 one.
        strSQL &= " and  tb1.DIV = 00"
        strSQL &= " order by tb1.hcd"


        strSQL &= ";"
        Try
            ' Runs the query under this report's name. A False result leaves the function
            ' returning False.
            fc = PrintExec("J0501印", strSQL)
            If fc Then
                J0501印_Print = True
            End If
        Catch ex As Exception
            ' Prefixes J0501印 to the original message and keeps the caught exception as the inner
            ' exception.
            Throw New Exception("J0501印" + ex.Message, ex)
        End Try

    End Function

End Class
