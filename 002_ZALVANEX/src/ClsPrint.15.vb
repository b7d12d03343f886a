' Builds the SQL text for four monthly print sheets and hands each one, with its report id, to
' PrintExec. Each public function selects from GETUE0 and left-joins the insurer, prefecture,
' status and era masters. The three GE0 sheets also join the creator master. Every function
' filters by the class fields for year, month, prefecture, insurer and gikbn1, so those fields
' must be set before the call. A function returns True only when PrintExec returns True.
' Exceptions are rethrown with the report id prefixed. GE0印41, GE0印42 and GE0印51 cover HCD 1–299
' through 状況F, while GES印41 covers HCD 000 and above 888 through 状況県F.
Option Strict Off
Imports Microsoft.VisualBasic
Imports System.Web
Imports System.Web.UI
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports Microsoft.Reporting.WebForms
Imports System.Data.OleDb
Imports System.Net.Mail

Partial Public Class ClsPrint
    Inherits Page
#Region "クラス（事業所）変数"
#End Region
    ''' <summary>
    ''' Insurer-level sheet GE0印41 covers HCD 1–299 of one prefecture for the month gﾈﾝｹﾞﾂ and the
    ''' year gﾈﾝﾄﾞ. The fields above must be set before the call, because they are read only while
    ''' the SQL text is built.
    ''' </summary>
    Public Function GE0印41_Print() As Boolean
        ' The result stays False unless PrintExec returns True. A failure inside PrintExec
        ' surfaces as an exception, not as False.
        GE0印41_Print = False
        ' The query is one string. Each later fragment starts with its own comma or space, so a
        ' column line can be removed or moved without editing its neighbours. The exception is the
        ' first column, which has no leading comma.
        Dim Sql As String = ""
        Sql = "select "
        ' Every GETUE0 column is aliased as tb1_ plus its own name, e.g. G0E027 becomes
        ' tb1_G0E027. The names handed to PrintExec are these aliases, not the raw column names.
        Sql &= " tb1.TUKI as tb1_TUKI"
        Sql &= ",tb1.NENDO as tb1_NENDO"
        Sql &= ",tb1.TCD as tb1_TCD"
        Sql &= ",tb1.HCD as tb1_HCD"
        ' G0E027 and G0E028 appear here and in GES印41, but GE0印51 replaces them with G0E183.
        Sql &= ",tb1.G0E027 as tb1_G0E027"
        Sql &= ",tb1.G0E028 as tb1_G0E028"
        Sql &= ",tb1.G0E029 as tb1_G0E029"
        Sql &= ",tb1.G0E030 as tb1_G0E030"
        Sql &= ",tb1.G0E040 as tb1_G0E040"
        Sql &= ",tb1.G0E041 as tb1_G0E041"
        Sql &= ",tb1.G0E042 as tb1_G0E042"
        Sql &= ",tb1.G0E043 as tb1_G0E043"
        ' The list is not in numeric order: G0E136 follows G0E043, and G0E137–G0E139 sit inside
        ' the run from G0E044 to G0E066. Result column positions follow this text. Moving a line
        ' changes ordinal positions but not alias names.
        Sql &= ",tb1.G0E136 as tb1_G0E136"
        Sql &= ",tb1.G0E044 as tb1_G0E044"
        Sql &= ",tb1.G0E045 as tb1_G0E045"
        Sql &= ",tb1.G0E046 as tb1_G0E046"
        Sql &= ",tb1.G0E047 as tb1_G0E047"
        Sql &= ",tb1.G0E048 as tb1_G0E048"
        Sql &= ",tb1.G0E049 as tb1_G0E049"
        Sql &= ",tb1.G0E050 as tb1_G0E050"
        Sql &= ",tb1.G0E051 as tb1_G0E051"
        Sql &= ",tb1.G0E052 as tb1_G0E052"
        Sql &= ",tb1.G0E137 as tb1_G0E137"
        Sql &= ",tb1.G0E054 as tb1_G0E054"
        Sql &= ",tb1.G0E055 as tb1_G0E055"
        Sql &= ",tb1.G0E056 as tb1_G0E056"
        Sql &= ",tb1.G0E057 as tb1_G0E057"
        Sql &= ",tb1.G0E058 as tb1_G0E058"
        Sql &= ",tb1.G0E138 as tb1_G0E138"
        Sql &= ",tb1.G0E060 as tb1_G0E060"
        Sql &= ",tb1.G0E061 as tb1_G0E061"
        Sql &= ",tb1.G0E062 as tb1_G0E062"
        Sql &= ",tb1.G0E063 as tb1_G0E063"
        Sql &= ",tb1.G0E064 as tb1_G0E064"
        Sql &= ",tb1.G0E139 as tb1_G0E139"
        Sql &= ",tb1.G0E066 as tb1_G0E066"
        Sql &= ",tb1.G0E067 as tb1_G0E067"
        Sql &= ",tb1.G0E068 as tb1_G0E068"
        Sql &= ",tb1.G0E069 as tb1_G0E069"
        Sql &= ",tb1.G0E070 as tb1_G0E070"
        Sql &= ",tb1.G0E071 as tb1_G0E071"
        Sql &= ",tb1.G0E072 as tb1_G0E072"
        Sql &= ",tb1.G0E073 as tb1_G0E073"
        Sql &= ",tb1.G0E074 as tb1_G0E074"
        Sql &= ",tb1.G0E075 as tb1_G0E075"
        Sql &= ",tb1.G0E076 as tb1_G0E076"
        Sql &= ",tb1.G0E077 as tb1_G0E077"
        Sql &= ",tb1.G0E078 as tb1_G0E078"
        Sql &= ",tb1.G0E079 as tb1_G0E079"
        Sql &= ",tb1.G0E080 as tb1_G0E080"
        Sql &= ",tb1.G0E081 as tb1_G0E081"
        Sql &= ",tb1.G0E082 as tb1_G0E082"
        Sql &= ",tb1.G0E083 as tb1_G0E083"
        Sql &= ",tb1.G0E084 as tb1_G0E084"
        Sql &= ",tb1.G0E085 as tb1_G0E085"
        Sql &= ",tb1.G0E086 as tb1_G0E086"
        Sql &= ",tb1.G0E087 as tb1_G0E087"
        Sql &= ",tb1.G0E088 as tb1_G0E088"
        Sql &= ",tb1.G0E089 as tb1_G0E089"
        Sql &= ",tb1.G0E090 as tb1_G0E090"
        Sql &= ",tb1.G0E140 as tb1_G0E140"
        Sql &= ",tb1.G0E141 as tb1_G0E141"
        Sql &= ",tb1.G0E142 as tb1_G0E142"
        Sql &= ",tb1.G0E143 as tb1_G0E143"
        Sql &= ",tb1.G0E144 as tb1_G0E144"
        ' G0E148–G0E150 come before G0E147. GES印41 selects none of these four.
        Sql &= ",tb1.G0E148 as tb1_G0E148"
        Sql &= ",tb1.G0E149 as tb1_G0E149"
        Sql &= ",tb1.G0E150 as tb1_G0E150"
        Sql &= ",tb1.G0E147 as tb1_G0E147"
        Sql &= ",tb1.G0E162 as tb1_G0E162"
        Sql &= ",tb1.G0E165 as tb1_G0E165"
        Sql &= ",tb1.G0E156 as tb1_G0E156"
        ' The G0E004–G0E020 fields step by four. The same five appear in all four sheets,
        ' including the narrow GE0印42.
        Sql &= ",tb1.G0E004 as tb1_G0E004"
        Sql &= ",tb1.G0E008 as tb1_G0E008"
        Sql &= ",tb1.G0E012 as tb1_G0E012"
        Sql &= ",tb1.G0E016 as tb1_G0E016"
        Sql &= ",tb1.G0E020 as tb1_G0E020"
        Sql &= ",tb1.G0E177 as tb1_G0E177"
        Sql &= ",tb1.G0E178 as tb1_G0E178"
        Sql &= ",tb1.G0E179 as tb1_G0E179"
        Sql &= ",tb1.G0E180 as tb1_G0E180"
        Sql &= ",tb1.G0E181 as tb1_G0E181"
        Sql &= ",tb1.G0E182 as tb1_G0E182"
        ' RITU01–RITU03 are fetched only by GE0印41 and GE0印51.
        Sql &= ",tb1.RITU01 as tb1_RITU01"
        Sql &= ",tb1.RITU02 as tb1_RITU02"
        Sql &= ",tb1.RITU03 as tb1_RITU03"
        Sql &= ",tb1.MSG101 as tb1_MSG101"
        Sql &= ",tb1.MSG102 as tb1_MSG102"
        Sql &= ",tb1.MSG103 as tb1_MSG103"
        ' Each alias carries its table prefix because hm1 and tm1 both expose TNM. Without the
        ' prefix, the two name columns would collide.
        Sql &= ", hm1.TNM as hm1_TNM"
        Sql &= ", hm1.HNM as hm1_HNM"
        Sql &= ", tm1.TNM as tm1_TNM"
        ' oldhcd takes precedence only when it is greater than zero; a zero or null oldhcd falls
        ' back to hcd. FM000 pads to three digits with no leading sign space, e.g. oldhcd 12 gives
        ' "012", and oldhcd 0 with hcd 7 gives "007".
        Sql &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ' All three jm1 columns are null when 状況F has no matching row with DIV 'G'.
        Sql &= ", jm1.印刷F as jm1_印刷F"
        Sql &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' to_char renders a 24-hour time, e.g. 13:05:09. A null check time stays null.
        Sql &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' sm1_NAME is null when no creator row with SCD 1 and DIV 'E' exists for this TCD/HCD.
        Sql &= ", sm1.NAME as sm1_NAME"
        ' The era name and its start date come from the row whose range covers gﾈﾝﾄﾞ. If no range
        ' covers the date, both are null. If two ranges overlap the date, each report row repeats.
        Sql &= ", gm1.GENGO as gm1_GENGO"
        Sql &= ", gm1.SDATE as gm1_SDATE"
        Sql &= ", gm2.GENGO as gm2_GENGO"
        Sql &= ", gm2.SDATE as gm2_SDATE"

        ' GETUE0 is the driving table. The WHERE clause decides which rows exist, and the joins
        ' only add columns or duplicate rows.
        Sql &= " from GETUE0 as tb1"

        ' Every join is a left join, so each GETUE0 row that passes the WHERE clause appears at
        ' least once even when a master row is absent. Its joined columns are then null.
        Sql &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        ' The prefecture master is matched on TCD alone. Several rows for one TCD would repeat
        ' every report row.
        Sql &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column returns each distinct 状況F row once. If one
        ' TUKI/TCD/HCD has several distinct 印刷F or check date/time values, the report row repeats
        ' once per value.
        Sql &= " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='G'"
        ' Only the creator with SCD 1 and DIV 'E' is joined. Several such rows for one insurer
        ' would repeat the report row.
        Sql &= " left join 作成者マスタ as sm1 on sm1.TCD=tb1.TCD and sm1.HCD=tb1.HCD and sm1.SCD=1 and sm1.DIV='E'"
        ' gm1 is the era covering gﾈﾝﾄﾞ and gm2 is the era covering gﾈﾝｹﾞﾂ. Both bounds are
        ' inclusive. The dates are compared as fixed-width yyyyMMdd text, so lexical order equals
        ' date order, e.g. 20190430 < 20190501.
        Sql &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' gm1 and gm2 are independent joins. When gﾈﾝﾄﾞ and gﾈﾝｹﾞﾂ fall in the same era, both
        ' aliases return the same GENGO row.
        Sql &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"

        ' gikbn1 is written into the SQL as a literal, so the database picks the branch. With 0,
        ' only the insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is selected. With 1, every insurer whose 保険者マスタ.SEL is 1
        ' is selected. Any other value selects no rows.
        Sql &= " " _
             & " where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
             & " and  tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' " _
             & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " _
             & " and  tb1.HCD between 001 and 299 " _
             & " and  (( " & gikbn1.ToString() & " = 0 " _
             & " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ") " _
             & " or  ( " & gikbn1.ToString() & "= 1 " _
             & " and   (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD)  = 1)) "
        ' TCD is fixed by the WHERE clause, so this effectively orders rows by HCD for the print
        ' routine.
        Sql &= " order by tb1.tcd, tb1.hcd"
        ' The statement ends with a semicolon after the ORDER BY, so nothing may be appended to
        ' the text after this line.
        Sql &= ";"

        Try
            ' Only an explicit True from PrintExec marks success. Any other return value leaves
            ' the result False without raising.
            If PrintExec("GE0印41", Sql) = True Then
                GE0印41_Print = True
            End If
        Catch ex As Exception
            ' The report id is prefixed to the message with no separator, e.g. "GE0印41timeout".
            ' The original exception stays as InnerException.
            Throw New Exception("GE0印41" + ex.Message, ex)
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Same selection and joins as GE0印41. Only the header columns and G0E162, G0E165,
    ''' G0E004–G0E020 and MSG101–MSG103 are fetched.
    ''' </summary>
    Public Function GE0印42_Print() As Boolean
        ' The result stays False unless PrintExec returns True. A failure inside surfaces as the
        ' rethrown exception below.
        GE0印42_Print = False
        Dim Sql As String = ""
        Sql = "select "
        Sql &= " tb1.TUKI as tb1_TUKI"
        Sql &= ",tb1.NENDO as tb1_NENDO"
        Sql &= ",tb1.TCD as tb1_TCD"
        Sql &= ",tb1.HCD as tb1_HCD"
        ' The narrow list shifts ordinal positions. G0E162 is column 5 here but column 70 in
        ' GE0印41, where 66 columns follow the four header fields.
        Sql &= ",tb1.G0E162 as tb1_G0E162"
        Sql &= ",tb1.G0E165 as tb1_G0E165"
        Sql &= ",tb1.G0E004 as tb1_G0E004"
        Sql &= ",tb1.G0E008 as tb1_G0E008"
        Sql &= ",tb1.G0E012 as tb1_G0E012"
        Sql &= ",tb1.G0E016 as tb1_G0E016"
        Sql &= ",tb1.G0E020 as tb1_G0E020"
        Sql &= ",tb1.MSG101 as tb1_MSG101"
        Sql &= ",tb1.MSG102 as tb1_MSG102"
        Sql &= ",tb1.MSG103 as tb1_MSG103"
        ' hm1_TNM and tm1_TNM keep separate aliases even in this short list, because both masters
        ' expose TNM.
        Sql &= ", hm1.TNM as hm1_TNM"
        Sql &= ", hm1.HNM as hm1_HNM"
        Sql &= ", tm1.TNM as tm1_TNM"
        ' A null oldhcd fails the > 0 test, so the hcd branch is used. When there is no 保険者マスタ row
        ' at all, both values are null and hm1_hcd is null.
        Sql &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        Sql &= ", jm1.印刷F as jm1_印刷F"
        Sql &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        Sql &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        Sql &= ", sm1.NAME as sm1_NAME"
        Sql &= ", gm1.GENGO as gm1_GENGO"
        Sql &= ", gm1.SDATE as gm1_SDATE"
        Sql &= ", gm2.GENGO as gm2_GENGO"
        Sql &= ", gm2.SDATE as gm2_SDATE"

        Sql &= " from GETUE0 as tb1"

        Sql &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        Sql &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The status join is the same as in GE0印41. Distinct 状況F rows for one TUKI/TCD/HCD with
        ' DIV 'G' each produce a report row.
        Sql &= " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='G'"
        Sql &= " left join 作成者マスタ as sm1 on sm1.TCD=tb1.TCD and sm1.HCD=tb1.HCD and sm1.SCD=1 and sm1.DIV='E'"
        Sql &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        Sql &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"

        ' 001 and 299 are numeric literals, so the range is 1 to 299 inclusive. With gikbn1 = 0
        ' and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 300, no row qualifies.
        Sql &= " " _
             & " where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
             & " and  tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' " _
             & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " _
             & " and  tb1.HCD between 001 and 299 " _
             & " and  (( " & gikbn1.ToString() & " = 0 " _
             & " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ") " _
             & " or  ( " & gikbn1.ToString() & "= 1 " _
             & " and   (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD)  = 1)) "
        Sql &= " order by tb1.tcd, tb1.hcd"
        Sql &= ";"

        Try
            ' The id passed here matches the prefix used in the rethrown message below, so an
            ' error names the sheet that failed.
            If PrintExec("GE0印42", Sql) = True Then
                GE0印42_Print = True
            End If
        Catch ex As Exception
            ' The message is the id followed directly by the inner message. The inner exception is
            ' kept for its stack trace.
            Throw New Exception("GE0印42" + ex.Message, ex)
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Same selection and joins as GE0印41. The column list drops G0E027 and G0E028 and adds G0E183
    ''' and G0E184.
    ''' </summary>
    Public Function GE0印51_Print() As Boolean
        ' The result stays False unless PrintExec returns True.
        GE0印51_Print = False
        Dim Sql As String = ""
        Sql = "select "
        Sql &= " tb1.TUKI as tb1_TUKI"
        Sql &= ",tb1.NENDO as tb1_NENDO"
        Sql &= ",tb1.TCD as tb1_TCD"
        Sql &= ",tb1.HCD as tb1_HCD"
        ' G0E183 takes the first data position that G0E027 held in GE0印41, so later columns move
        ' up by one. G0E029 is column 6 here and column 7 in GE0印41.
        Sql &= ",tb1.G0E183 as tb1_G0E183"
        Sql &= ",tb1.G0E029 as tb1_G0E029"
        Sql &= ",tb1.G0E030 as tb1_G0E030"
        Sql &= ",tb1.G0E040 as tb1_G0E040"
        Sql &= ",tb1.G0E041 as tb1_G0E041"
        Sql &= ",tb1.G0E042 as tb1_G0E042"
        Sql &= ",tb1.G0E043 as tb1_G0E043"
        Sql &= ",tb1.G0E136 as tb1_G0E136"
        Sql &= ",tb1.G0E044 as tb1_G0E044"
        Sql &= ",tb1.G0E045 as tb1_G0E045"
        Sql &= ",tb1.G0E046 as tb1_G0E046"
        Sql &= ",tb1.G0E047 as tb1_G0E047"
        Sql &= ",tb1.G0E048 as tb1_G0E048"
        Sql &= ",tb1.G0E049 as tb1_G0E049"
        Sql &= ",tb1.G0E050 as tb1_G0E050"
        Sql &= ",tb1.G0E051 as tb1_G0E051"
        Sql &= ",tb1.G0E052 as tb1_G0E052"
        Sql &= ",tb1.G0E137 as tb1_G0E137"
        Sql &= ",tb1.G0E054 as tb1_G0E054"
        Sql &= ",tb1.G0E055 as tb1_G0E055"
        Sql &= ",tb1.G0E056 as tb1_G0E056"
        Sql &= ",tb1.G0E057 as tb1_G0E057"
        Sql &= ",tb1.G0E058 as tb1_G0E058"
        Sql &= ",tb1.G0E138 as tb1_G0E138"
        Sql &= ",tb1.G0E060 as tb1_G0E060"
        Sql &= ",tb1.G0E061 as tb1_G0E061"
        Sql &= ",tb1.G0E062 as tb1_G0E062"
        Sql &= ",tb1.G0E063 as tb1_G0E063"
        Sql &= ",tb1.G0E064 as tb1_G0E064"
        Sql &= ",tb1.G0E139 as tb1_G0E139"
        Sql &= ",tb1.G0E066 as tb1_G0E066"
        Sql &= ",tb1.G0E067 as tb1_G0E067"
        Sql &= ",tb1.G0E068 as tb1_G0E068"
        Sql &= ",tb1.G0E069 as tb1_G0E069"
        Sql &= ",tb1.G0E070 as tb1_G0E070"
        Sql &= ",tb1.G0E071 as tb1_G0E071"
        Sql &= ",tb1.G0E072 as tb1_G0E072"
        Sql &= ",tb1.G0E073 as tb1_G0E073"
        Sql &= ",tb1.G0E074 as tb1_G0E074"
        Sql &= ",tb1.G0E075 as tb1_G0E075"
        Sql &= ",tb1.G0E076 as tb1_G0E076"
        Sql &= ",tb1.G0E077 as tb1_G0E077"
        Sql &= ",tb1.G0E078 as tb1_G0E078"
        Sql &= ",tb1.G0E079 as tb1_G0E079"
        Sql &= ",tb1.G0E080 as tb1_G0E080"
        Sql &= ",tb1.G0E081 as tb1_G0E081"
        Sql &= ",tb1.G0E082 as tb1_G0E082"
        Sql &= ",tb1.G0E083 as tb1_G0E083"
        Sql &= ",tb1.G0E084 as tb1_G0E084"
        Sql &= ",tb1.G0E085 as tb1_G0E085"
        Sql &= ",tb1.G0E086 as tb1_G0E086"
        Sql &= ",tb1.G0E087 as tb1_G0E087"
        Sql &= ",tb1.G0E088 as tb1_G0E088"
        Sql &= ",tb1.G0E089 as tb1_G0E089"
        Sql &= ",tb1.G0E090 as tb1_G0E090"
        Sql &= ",tb1.G0E140 as tb1_G0E140"
        Sql &= ",tb1.G0E141 as tb1_G0E141"
        Sql &= ",tb1.G0E142 as tb1_G0E142"
        Sql &= ",tb1.G0E143 as tb1_G0E143"
        Sql &= ",tb1.G0E144 as tb1_G0E144"
        Sql &= ",tb1.G0E148 as tb1_G0E148"
        Sql &= ",tb1.G0E149 as tb1_G0E149"
        Sql &= ",tb1.G0E150 as tb1_G0E150"
        Sql &= ",tb1.G0E147 as tb1_G0E147"
        Sql &= ",tb1.G0E162 as tb1_G0E162"
        Sql &= ",tb1.G0E165 as tb1_G0E165"
        Sql &= ",tb1.G0E156 as tb1_G0E156"
        Sql &= ",tb1.G0E004 as tb1_G0E004"
        Sql &= ",tb1.G0E008 as tb1_G0E008"
        Sql &= ",tb1.G0E012 as tb1_G0E012"
        Sql &= ",tb1.G0E016 as tb1_G0E016"
        Sql &= ",tb1.G0E020 as tb1_G0E020"
        Sql &= ",tb1.G0E177 as tb1_G0E177"
        Sql &= ",tb1.G0E178 as tb1_G0E178"
        Sql &= ",tb1.G0E179 as tb1_G0E179"
        Sql &= ",tb1.G0E180 as tb1_G0E180"
        Sql &= ",tb1.G0E181 as tb1_G0E181"
        Sql &= ",tb1.G0E182 as tb1_G0E182"
        ' G0E184 is appended after G0E182, just before the RITU columns, and does not replace any
        ' column.
        Sql &= ",tb1.G0E184 as tb1_G0E184"
        Sql &= ",tb1.RITU01 as tb1_RITU01"
        Sql &= ",tb1.RITU02 as tb1_RITU02"
        Sql &= ",tb1.RITU03 as tb1_RITU03"
        Sql &= ",tb1.MSG101 as tb1_MSG101"
        Sql &= ",tb1.MSG102 as tb1_MSG102"
        Sql &= ",tb1.MSG103 as tb1_MSG103"
        Sql &= ", hm1.TNM as hm1_TNM"
        Sql &= ", hm1.HNM as hm1_HNM"
        Sql &= ", tm1.TNM as tm1_TNM"
        Sql &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        Sql &= ", jm1.印刷F as jm1_印刷F"
        Sql &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        Sql &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        Sql &= ", sm1.NAME as sm1_NAME"
        Sql &= ", gm1.GENGO as gm1_GENGO"
        Sql &= ", gm1.SDATE as gm1_SDATE"
        Sql &= ", gm2.GENGO as gm2_GENGO"
        Sql &= ", gm2.SDATE as gm2_SDATE"

        Sql &= " from GETUE0 as tb1"

        Sql &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        Sql &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        Sql &= " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='G'"
        Sql &= " left join 作成者マスタ as sm1 on sm1.TCD=tb1.TCD and sm1.HCD=tb1.HCD and sm1.SCD=1 and sm1.DIV='E'"
        ' The era joins match GE0印41 exactly, so gm1 and gm2 resolve the same way for both sheets.
        Sql &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        Sql &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"

        ' gikbn1 is inlined as text. With gikbn1 2, the predicate reads "( 2 = 0 and …) or ( 2= 1
        ' and …)", and both sides are false for every row.
        Sql &= " " _
             & " where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
             & " and  tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' " _
             & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " _
             & " and  tb1.HCD between 001 and 299 " _
             & " and  (( " & gikbn1.ToString() & " = 0 " _
             & " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ") " _
             & " or  ( " & gikbn1.ToString() & "= 1 " _
             & " and   (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD)  = 1)) "
        Sql &= " order by tb1.tcd, tb1.hcd"
        Sql &= ";"

        Try
            ' The report id GE0印51 differs from the query of GE0印41 only in its column list.
            If PrintExec("GE0印51", Sql) = True Then
                GE0印51_Print = True
            End If
        Catch ex As Exception
            ' Errors are prefixed with GE0印51 and wrap the original exception.
            Throw New Exception("GE0印51" + ex.Message, ex)
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Prefecture-level sheet. It has no 作成者マスタ join and no sm1_NAME column, and it reads status
    ''' from 状況県F instead of 状況F.
    ''' </summary>
    Public Function GES印41_Print() As Boolean
        ' The result stays False unless PrintExec returns True.
        GES印41_Print = False
        Dim Sql As String = ""
        Sql = "select "
        Sql &= " tb1.TUKI as tb1_TUKI"
        Sql &= ",tb1.NENDO as tb1_NENDO"
        ' Here G0E162–G0E020 come before TCD and HCD, so tb1_TCD is column 10 rather than column 3
        ' as in the GE0 sheets.
        Sql &= ",tb1.G0E162 as tb1_G0E162"
        Sql &= ",tb1.G0E165 as tb1_G0E165"
        Sql &= ",tb1.G0E004 as tb1_G0E004"
        Sql &= ",tb1.G0E008 as tb1_G0E008"
        Sql &= ",tb1.G0E012 as tb1_G0E012"
        Sql &= ",tb1.G0E016 as tb1_G0E016"
        Sql &= ",tb1.G0E020 as tb1_G0E020"
        Sql &= ",tb1.TCD as tb1_TCD"
        Sql &= ",tb1.HCD as tb1_HCD"
        ' G0E027 and G0E028 are fetched, as in GE0印41. RITU01–RITU03 and G0E147–G0E150 are not.
        Sql &= ",tb1.G0E027 as tb1_G0E027"
        Sql &= ",tb1.G0E028 as tb1_G0E028"
        Sql &= ",tb1.G0E029 as tb1_G0E029"
        Sql &= ",tb1.G0E030 as tb1_G0E030"
        Sql &= ",tb1.G0E040 as tb1_G0E040"
        Sql &= ",tb1.G0E041 as tb1_G0E041"
        Sql &= ",tb1.G0E042 as tb1_G0E042"
        Sql &= ",tb1.G0E043 as tb1_G0E043"
        Sql &= ",tb1.G0E136 as tb1_G0E136"
        Sql &= ",tb1.G0E044 as tb1_G0E044"
        Sql &= ",tb1.G0E045 as tb1_G0E045"
        Sql &= ",tb1.G0E046 as tb1_G0E046"
        Sql &= ",tb1.G0E047 as tb1_G0E047"
        Sql &= ",tb1.G0E048 as tb1_G0E048"
        Sql &= ",tb1.G0E049 as tb1_G0E049"
        Sql &= ",tb1.G0E050 as tb1_G0E050"
        Sql &= ",tb1.G0E051 as tb1_G0E051"
        Sql &= ",tb1.G0E052 as tb1_G0E052"
        Sql &= ",tb1.G0E137 as tb1_G0E137"
        Sql &= ",tb1.G0E054 as tb1_G0E054"
        Sql &= ",tb1.G0E055 as tb1_G0E055"
        Sql &= ",tb1.G0E056 as tb1_G0E056"
        Sql &= ",tb1.G0E057 as tb1_G0E057"
        Sql &= ",tb1.G0E058 as tb1_G0E058"
        Sql &= ",tb1.G0E138 as tb1_G0E138"
        Sql &= ",tb1.G0E060 as tb1_G0E060"
        Sql &= ",tb1.G0E061 as tb1_G0E061"
        Sql &= ",tb1.G0E062 as tb1_G0E062"
        Sql &= ",tb1.G0E063 as tb1_G0E063"
        Sql &= ",tb1.G0E064 as tb1_G0E064"
        Sql &= ",tb1.G0E139 as tb1_G0E139"
        Sql &= ",tb1.G0E066 as tb1_G0E066"
        Sql &= ",tb1.G0E067 as tb1_G0E067"
        Sql &= ",tb1.G0E068 as tb1_G0E068"
        Sql &= ",tb1.G0E069 as tb1_G0E069"
        Sql &= ",tb1.G0E070 as tb1_G0E070"
        Sql &= ",tb1.G0E071 as tb1_G0E071"
        Sql &= ",tb1.G0E072 as tb1_G0E072"
        Sql &= ",tb1.G0E073 as tb1_G0E073"
        Sql &= ",tb1.G0E074 as tb1_G0E074"
        Sql &= ",tb1.G0E075 as tb1_G0E075"
        Sql &= ",tb1.G0E076 as tb1_G0E076"
        Sql &= ",tb1.G0E077 as tb1_G0E077"
        Sql &= ",tb1.G0E078 as tb1_G0E078"
        Sql &= ",tb1.G0E079 as tb1_G0E079"
        Sql &= ",tb1.G0E080 as tb1_G0E080"
        Sql &= ",tb1.G0E081 as tb1_G0E081"
        Sql &= ",tb1.G0E082 as tb1_G0E082"
        Sql &= ",tb1.G0E083 as tb1_G0E083"
        Sql &= ",tb1.G0E084 as tb1_G0E084"
        Sql &= ",tb1.G0E085 as tb1_G0E085"
        Sql &= ",tb1.G0E086 as tb1_G0E086"
        Sql &= ",tb1.G0E087 as tb1_G0E087"
        Sql &= ",tb1.G0E088 as tb1_G0E088"
        Sql &= ",tb1.G0E089 as tb1_G0E089"
        Sql &= ",tb1.G0E090 as tb1_G0E090"
        Sql &= ",tb1.G0E140 as tb1_G0E140"
        Sql &= ",tb1.G0E141 as tb1_G0E141"
        Sql &= ",tb1.G0E142 as tb1_G0E142"
        Sql &= ",tb1.G0E143 as tb1_G0E143"
        Sql &= ",tb1.G0E144 as tb1_G0E144"
        ' G0E156 follows G0E144 directly, because the G0E147–G0E150 group is absent from this
        ' sheet.
        Sql &= ",tb1.G0E156 as tb1_G0E156"
        Sql &= ",tb1.G0E177 as tb1_G0E177"
        Sql &= ",tb1.G0E178 as tb1_G0E178"
        Sql &= ",tb1.G0E179 as tb1_G0E179"
        Sql &= ",tb1.G0E180 as tb1_G0E180"
        Sql &= ",tb1.G0E181 as tb1_G0E181"
        Sql &= ",tb1.G0E182 as tb1_G0E182"
        Sql &= ",tb1.MSG101 as tb1_MSG101"
        Sql &= ",tb1.MSG102 as tb1_MSG102"
        Sql &= ",tb1.MSG103 as tb1_MSG103"
        Sql &= ", hm1.TNM as hm1_TNM"
        Sql &= ", hm1.HNM as hm1_HNM"
        Sql &= ", tm1.TNM as tm1_TNM"
        ' When 保険者マスタ has no row for HCD 000 or for a code above 888, hm1_TNM, hm1_HNM and hm1_hcd
        ' are null for that row.
        Sql &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        Sql &= ", jm1.印刷F as jm1_印刷F"
        Sql &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        Sql &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        Sql &= ", gm1.GENGO as gm1_GENGO"
        Sql &= ", gm1.SDATE as gm1_SDATE"
        Sql &= ", gm2.GENGO as gm2_GENGO"
        Sql &= ", gm2.SDATE as gm2_SDATE"

        Sql &= " from GETUE0 as tb1"

        Sql &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        Sql &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The status row is taken from 状況県F at HCD 000 for every selected row, so rows with HCD
        ' above 888 show the prefecture-level status too.
        Sql &= " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='G'"
        ' The era joins do not depend on HCD, so every prefecture row receives the same gm1 and
        ' gm2 values.
        Sql &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        Sql &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"

        ' Prefecture sheets take HCD 000 or above 888, outside the 1–299 range of the insurer
        ' sheets. With gikbn1 = 0, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ must lie in that range, or no rows come back.
        Sql &= " " _
             & " where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
             & " and  tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' " _
             & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " _
             & " and  (tb1.HCD = 000 or tb1.HCD>888) " _
             & " and  (( " & gikbn1.ToString() & " = 0 " _
             & " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ") " _
             & " or  ( " & gikbn1.ToString() & "= 1 " _
             & " and   (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD)  = 1)) "
        ' Rows come out with HCD 000 first, then the codes above 888 in ascending order, e.g. 000,
        ' 889, 901.
        Sql &= " order by tb1.tcd, tb1.hcd"
        Sql &= ";"

        Try
            ' The report id GES印41 is passed together with SQL that has no sm1_NAME column.
            If PrintExec("GES印41", Sql) = True Then
                GES印41_Print = True
            End If
        Catch ex As Exception
            ' Errors are prefixed with GES印41 and keep the original exception as InnerException.
            Throw New Exception("GES印41" + ex.Message, ex)
        Finally
        End Try
    End Function
End Class
