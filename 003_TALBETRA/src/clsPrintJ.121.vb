' Builds one SQL statement per report and hands it to PrintExec. Each statement selects the rows
' of a per-report table for the year in gﾈﾝﾄﾞ, the TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and HCD 999, left-joined
' to 保険者マスタ, 都道府県ﾏｽﾀ and several GENGO lookups. Both methods read gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ while building the text, so these must hold the intended values before either is
' called. PrintExec's Boolean outcome becomes the method's result, and any exception is rethrown
' with the report name prefixed.
Imports TALBETRA.ClsCom
Imports TALBETRA.ClsCommon
Imports System.Data.OleDb

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns True only when PrintExec reports success for the "JK41公印" query built here over
    ''' JISK04公.
    ''' </summary>
    Function JK41公印_Print() As Boolean
        ' Stays False when PrintExec returns False, so the caller gets False without an exception.
        Dim Ret As Boolean = False
        Dim strSQL As String = ""

        strSQL = "select "

        strSQL = strSQL & " tb1.J0002 as tb1_J0002"
        strSQL = strSQL & ",tb1.J0003 as tb1_J0003"
        strSQL = strSQL & ",tb1.J0004 as tb1_J0004"
        strSQL = strSQL & ",tb1.J0021 as tb1_J0021"
        strSQL = strSQL & ",tb1.J0022 as tb1_J0022"
        strSQL = strSQL & ",tb1.J0023 as tb1_J0023"
        strSQL = strSQL & ",tb1.J0024 as tb1_J0024"
        strSQL = strSQL & ",tb1.J0031 as tb1_J0031"
        strSQL = strSQL & ",tb1.J0032 as tb1_J0032"
        strSQL = strSQL & ",tb1.J0033 as tb1_J0033"
        strSQL = strSQL & ",tb1.J0034 as tb1_J0034"
        strSQL = strSQL & ",tb1.J0151 as tb1_J0151"
        strSQL = strSQL & ",tb1.J0152 as tb1_J0152"
        strSQL = strSQL & ",tb1.J0153 as tb1_J0153"
        strSQL = strSQL & ",tb1.J0154 as tb1_J0154"
        strSQL = strSQL & ",tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.J0011 as tb1_J0011"
        strSQL = strSQL & ",tb1.J0012 as tb1_J0012"
        strSQL = strSQL & ",tb1.J0013 as tb1_J0013"
        strSQL = strSQL & ",tb1.J0014 as tb1_J0014"
        strSQL = strSQL & ",tb1.J0101 as tb1_J0101"
        strSQL = strSQL & ",tb1.J0102 as tb1_J0102"
        strSQL = strSQL & ",tb1.J0103 as tb1_J0103"
        strSQL = strSQL & ",tb1.J0104 as tb1_J0104"
        strSQL = strSQL & ",tb1.J0111 as tb1_J0111"
        strSQL = strSQL & ",tb1.J0112 as tb1_J0112"
        strSQL = strSQL & ",tb1.J0113 as tb1_J0113"
        strSQL = strSQL & ",tb1.J0114 as tb1_J0114"
        strSQL = strSQL & ",gm10.GENGO as gm10_GENGO"
        ' Per-row era date from J0004: the calendar year of J0004, minus the year in the first
        ' four characters of gm10.SDATE, plus 1. For example, an era starting in year N and a
        ' J0004 in year N+2 give 3 + 1 - 1, formatted as "3年", followed by the month and day
        ' without leading zeros.
        strSQL = strSQL & ",to_char(to_number(to_char(tb1.J0004,'YYYY'),'9999') - to_number(substr(gm10.SDATE,1,4),'9999') + 1,'FM99年') || to_char(tb1.J0004,'FMMM月FMDD日') as gm10_WAREKI" '和暦年月日

        ' Unlike JK41B, the base year label here comes from GetWarekiR rather than GetWareki. Each
        ' label is embedded as a quoted constant column with all spaces stripped.
        strSQL = strSQL & ",'" & cm.GetWarekiR(CStr(gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki" '令和年度 
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", +1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1" '西暦年度+1 ------->
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", +2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2" '西暦年度+2 ------->
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", +3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3" '西暦年度+3 ------->
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", +4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4" '西暦年度+4 ------->
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", +5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5" '西暦年度+5 ------->

        ' The minus-year labels mirror the plus-year ones, so every row carries eleven fixed
        ' labels from five years before to five years after gﾈﾝﾄﾞ.
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01" '西暦年度-1 ------->
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02" '西暦年度-2 ------->
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03" '西暦年度-3 ------->
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04" '西暦年度-4 ------->
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05" '西暦年度-5 ------->

        strSQL = strSQL & ", hm1.TNM as hm1_TNM"
        strSQL = strSQL & ", hm1.HNM as hm1_HNM"
        strSQL = strSQL & ", tm1.TNM as tm1_TNM"
        ' Prefers oldhcd when it is above zero, formatted as three zero-padded digits. For
        ' example, oldhcd 7 gives "007", while oldhcd 0 or NULL falls to the else branch and
        ' formats hcd instead.
        strSQL = strSQL & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSQL = strSQL & ", gm1.GENGO as gm1_GENGO"
        strSQL = strSQL & ", gm1.SDATE as gm1_SDATE"
        strSQL = strSQL & ", gm2.GENGO as gm2_GENGO"
        strSQL = strSQL & ", gm2.SDATE as gm2_SDATE"
        strSQL = strSQL & ", gm3.GENGO as gm3_GENGO"
        strSQL = strSQL & ", gm3.SDATE as gm3_SDATE"

        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ values 0, 1 to 299 and 999 move three months back from gﾈﾝｹﾞﾂ, and any
        ' other value moves two. For example, 150 goes back three months and 300 goes back two.
        ' IIf evaluates both DateAdd calls and returns Object, which is converted to DateTime.
        Dim stuki As DateTime = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' This column uses the default DateTime-to-string conversion, so its text follows the
        ' current culture rather than the yyyyMMdd form used in the joins below.
        strSQL = strSQL & ",'" & stuki & "' as stuki"

        strSQL = strSQL & " from JISK04公 as tb1"
        strSQL = strSQL & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL = strSQL & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The era ranges are compared as yyyyMMdd strings, which order the same way as the dates
        ' because they are fixed-width digits. Because this is a left join, a date with no
        ' matching GENGO row leaves gm1 columns NULL, and more than one matching row would repeat
        ' every result row.
        strSQL = strSQL & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL = strSQL & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL = strSQL & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' Unlike gm1 to gm3, this lookup is matched per row against that row's J0004, feeding the
        ' gm10_WAREKI expression above.
        strSQL = strSQL & " left join GENGO As gm10 On gm10.SDATE <= to_char(tb1.J0004, 'YYYYMMDD') AND gm10.EDATE >= to_char(tb1.J0004, 'YYYYMMDD')"

        ' NENDO is compared as a quoted string built with CStr(gﾈﾝﾄﾞ), so the stored value must
        ' match that text form exactly. TCD is spliced in unquoted, as a number.
        strSQL = strSQL & "  where tb1.NENDO =  '" & CStr(gﾈﾝﾄﾞ) & "' " & _
                " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and  tb1.HCD = 999"

        ' With HCD fixed to 999 by the filter, every selected row has the same hcd.
        strSQL = strSQL & " ORDER BY tb1.hcd "
        strSQL = strSQL & ";"

        Try
            ' The report name passed here is also the prefix used in the error message below.
            If PrintExec("JK41公印", strSQL) Then
                Ret = True
            End If
        Catch ex As Exception
            ' The report name is joined directly to the original message with no separator, and
            ' the original exception is kept as InnerException.
            Throw New Exception("JK41公印" & ex.Message, ex)  '失敗
        End Try
        Return Ret
    End Function

    ''' <summary>
    ''' Same flow as JK41公印_Print but over JISK04B公, with a different column set and no per-row era
    ''' column. Returns True only when PrintExec succeeds for "JK41B公印".
    ''' </summary>
    Function JK41B公印_Print() As Boolean
        Dim Ret As Boolean = False
        Dim strSQL As String = ""

        strSQL = "select "

        '--JK41B用フィールド作成
        strSQL = strSQL & " tb1.J0021 as tb1_J0021"
        strSQL = strSQL & ",tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.J0011 as tb1_J0011"
        strSQL = strSQL & ",tb1.J0012 as tb1_J0012"
        strSQL = strSQL & ",tb1.J0061 as tb1_J0061"
        strSQL = strSQL & ",tb1.J0062 as tb1_J0062"
        strSQL = strSQL & ",tb1.J0071 as tb1_J0071"
        strSQL = strSQL & ",tb1.J0072 as tb1_J0072"
        strSQL = strSQL & ",tb1.J0081 as tb1_J0081"
        strSQL = strSQL & ",tb1.J0082 as tb1_J0082"
        strSQL = strSQL & ",tb1.J0091 as tb1_J0091"
        strSQL = strSQL & ",tb1.J0092 as tb1_J0092"

        ' Here the base year label uses GetWareki, whereas JK41公印 uses GetWarekiR.
        strSQL = strSQL & ",'" & cm.GetWareki(CStr(gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki" '和暦年度
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", +1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1" '西暦年度+1
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", +2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2" '西暦年度+2
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", +3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3" '西暦年度+3
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", +4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4" '西暦年度+4
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", +5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5" '西暦年度+5

        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01" '西暦年度-1
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02" '西暦年度-2
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03" '西暦年度-3
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04" '西暦年度-4
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05" '西暦年度-5

        strSQL = strSQL & ", hm1.TNM as hm1_TNM"
        strSQL = strSQL & ", hm1.HNM as hm1_HNM"
        strSQL = strSQL & ", tm1.TNM as tm1_TNM"
        strSQL = strSQL & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSQL = strSQL & ", gm1.GENGO as gm1_GENGO"
        strSQL = strSQL & ", gm1.SDATE as gm1_SDATE"
        strSQL = strSQL & ", gm2.GENGO as gm2_GENGO"
        strSQL = strSQL & ", gm2.SDATE as gm2_SDATE"
        strSQL = strSQL & ", gm3.GENGO as gm3_GENGO"
        strSQL = strSQL & ", gm3.SDATE as gm3_SDATE"

        ' Same rule as JK41公印: insurer numbers 0, 1 to 299 and 999 step back three months from
        ' gﾈﾝｹﾞﾂ, and others step back two.
        Dim stuki As DateTime = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        strSQL = strSQL & ",'" & stuki & "' as stuki"

        ' No gm10 join follows, because this report selects no per-row era date.
        strSQL = strSQL & " from JISK04B公 as tb1"
        strSQL = strSQL & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL = strSQL & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        strSQL = strSQL & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL = strSQL & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL = strSQL & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' The filter matches JK41公印's: the year text from CStr(gﾈﾝﾄﾞ), the numeric TCD, and HCD
        ' 999.
        strSQL = strSQL & "  where tb1.NENDO =  '" & CStr(gﾈﾝﾄﾞ) & "' " & _
                " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and  tb1.HCD = 999"

        strSQL = strSQL & " ORDER BY tb1.hcd "
        strSQL = strSQL & ";"

        Try
            If PrintExec("JK41B公印", strSQL) Then
                Ret = True
            End If
        Catch ex As Exception
            ' The exception is wrapped with the "JK41B公印" prefix, with the original kept as
            ' InnerException.
            Throw New Exception("JK41B公印" & ex.Message, ex)  '失敗
        End Try
        Return Ret
    End Function

End Class
