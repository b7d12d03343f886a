' Builds the SQL for three reports and passes each statement to PrintExec with a report
' identifier, returning True only when PrintExec reports success. Each function assembles one
' SELECT by string concatenation from the shared globals gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gikbn1 and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, so these must be set before any print function is called. The two GES functions
' read GETUE0 and differ in their column lists and insurer-code range, while GF0印52 reads GETUF0
' joined to GETUF04. Option Strict Off lets those globals be concatenated into the SQL text
' without explicit conversions.
Option Strict Off
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports Microsoft.Reporting
Imports Microsoft.Reporting.WebForms
Imports System.Web.UI.Page
Imports System.Drawing.Imaging
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Web


Partial Public Class ClsPrint
    Inherits System.Web.UI.Page

    'グローバル変数

    '保険者の状況一覧表
    Public Function GES印42_Print() As Boolean
        ' The function-name variable is the result: it stays False unless PrintExec returns True,
        ' and an exception from PrintExec skips the assignment entirely.
        GES印42_Print = False
        Dim SQLSTR As String = ""

        SQLSTR = "select "
        SQLSTR &= " tb1.TUKI as tb1_TUKI"
        SQLSTR &= ",tb1.NENDO as tb1_NENDO"
        SQLSTR &= ",tb1.G0E162 as tb1_G0E162"
        SQLSTR &= ",tb1.G0E165 as tb1_G0E165"
        SQLSTR &= ",tb1.G0E004 as tb1_G0E004"
        SQLSTR &= ",tb1.G0E008 as tb1_G0E008"
        SQLSTR &= ",tb1.G0E012 as tb1_G0E012"
        SQLSTR &= ",tb1.G0E016 as tb1_G0E016"
        SQLSTR &= ",tb1.G0E020 as tb1_G0E020"
        SQLSTR &= ",tb1.TCD as tb1_TCD"
        SQLSTR &= ",tb1.HCD as tb1_HCD"
        SQLSTR &= ",tb1.MSG101 as tb1_MSG101"
        SQLSTR &= ",tb1.MSG102 as tb1_MSG102"
        SQLSTR &= ",tb1.MSG103 as tb1_MSG103"
        ' Every column is aliased with its table prefix, so same-named columns such as TNM from
        ' hm1 and from tm1 stay distinct in the result set.
        SQLSTR &= ", hm1.TNM as hm1_TNM"
        SQLSTR &= ", hm1.HNM as hm1_HNM"
        SQLSTR &= ", tm1.TNM as tm1_TNM"
        ' Shows the old insurer code when one exists, zero-padded to three digits, for example
        ' oldhcd 7 gives "007"; an oldhcd of 0 or NULL fails the test and falls back to hcd.
        SQLSTR &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        SQLSTR &= ", jm1.印刷F as jm1_印刷F"
        SQLSTR &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        SQLSTR &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        SQLSTR &= ", gm1.GENGO as gm1_GENGO"
        SQLSTR &= ", gm1.SDATE as gm1_SDATE"
        SQLSTR &= ", gm2.GENGO as gm2_GENGO"
        SQLSTR &= ", gm2.SDATE as gm2_SDATE"


        SQLSTR &= " from GETUE0 as tb1"


        SQLSTR &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        SQLSTR &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The grouped subquery collapses identical status rows; the join fixes HCD to 000, so
        ' every result row gets the status entry for the code-000 row regardless of its own HCD.
        ' Several distinct status rows for the same key would still repeat each tb1 row.
        SQLSTR &= " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='G'"

        ' GENGO has no link to tb1; it matches whichever GENGO rows have a SDATE..EDATE range
        ' covering the date. The comparison is between strings, so it orders correctly only while
        ' SDATE and EDATE are stored in the same yyyyMMdd form.
        SQLSTR &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        SQLSTR &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"


        ' gikbn1 is embedded as a literal, so the database evaluates the branch itself. With
        ' gikbn1 = 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 5 the text becomes "0 = 0 and tb1.HCD = 5", which can
        ' never satisfy (HCD = 000 or HCD > 888), so only 0 or codes above 888 return rows. With
        ' gikbn1 = 1, rows whose 保険者マスタ.SEL is 1 are kept. Any other value makes both branches
        ' false.
        SQLSTR &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  (tb1.HCD = 000 or tb1.HCD>888) " & " and " & " (( " & gikbn1.ToString & " = 0 " & " and " & " tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ")" & " or " & " ( " & gikbn1.ToString & "= 1 " & " and " & "  (select SEL from 保険者マスタ where " & " TCD = tb1.TCD and HCD = tb1.HCD) " & " = 1)) "

        ' TCD is already fixed by the where clause, so in practice rows come out in HCD order.
        SQLSTR &= " order by tb1.tcd, tb1.hcd"
        SQLSTR &= ";"

        Try
            ' A result of anything other than True from PrintExec leaves the function returning
            ' False without raising.
            If PrintExec("GES印42", SQLSTR) = True Then GES印42_Print = True

        Catch ex As Exception
            ' The report identifier is prepended directly to the original message with no
            ' separator, and the original exception is kept as InnerException.
            Throw New Exception("GES印42" & ex.Message, ex)
        End Try


        Return GES印42_Print
    End Function

    '審査の状況一覧表（総括表情報）
    Public Function GES印51_Print() As Boolean
        ' Same pattern as GES印42_Print, with a wider GETUE0 column list.
        GES印51_Print = False
        Dim SQLSTR As String = ""

        SQLSTR = "select "
        SQLSTR &= " tb1.TUKI as tb1_TUKI"
        SQLSTR &= ",tb1.NENDO as tb1_NENDO"
        SQLSTR &= ",tb1.HCD as tb1_HCD"
        SQLSTR &= ",tb1.TCD as tb1_TCD"
        SQLSTR &= ",tb1.G0E183 as tb1_G0E183"
        SQLSTR &= ",tb1.G0E029 as tb1_G0E029"
        SQLSTR &= ",tb1.G0E030 as tb1_G0E030"
        SQLSTR &= ",tb1.G0E040 as tb1_G0E040"
        SQLSTR &= ",tb1.G0E041 as tb1_G0E041"
        SQLSTR &= ",tb1.G0E042 as tb1_G0E042"
        SQLSTR &= ",tb1.G0E043 as tb1_G0E043"
        SQLSTR &= ",tb1.G0E136 as tb1_G0E136"
        SQLSTR &= ",tb1.G0E044 as tb1_G0E044"
        SQLSTR &= ",tb1.G0E045 as tb1_G0E045"
        SQLSTR &= ",tb1.G0E046 as tb1_G0E046"
        SQLSTR &= ",tb1.G0E047 as tb1_G0E047"
        SQLSTR &= ",tb1.G0E048 as tb1_G0E048"
        SQLSTR &= ",tb1.G0E049 as tb1_G0E049"
        SQLSTR &= ",tb1.G0E050 as tb1_G0E050"
        SQLSTR &= ",tb1.G0E051 as tb1_G0E051"
        SQLSTR &= ",tb1.G0E052 as tb1_G0E052"
        SQLSTR &= ",tb1.G0E137 as tb1_G0E137"
        SQLSTR &= ",tb1.G0E054 as tb1_G0E054"
        SQLSTR &= ",tb1.G0E055 as tb1_G0E055"
        SQLSTR &= ",tb1.G0E056 as tb1_G0E056"
        SQLSTR &= ",tb1.G0E057 as tb1_G0E057"
        SQLSTR &= ",tb1.G0E058 as tb1_G0E058"
        SQLSTR &= ",tb1.G0E138 as tb1_G0E138"
        SQLSTR &= ",tb1.G0E060 as tb1_G0E060"
        SQLSTR &= ",tb1.G0E061 as tb1_G0E061"
        SQLSTR &= ",tb1.G0E062 as tb1_G0E062"
        SQLSTR &= ",tb1.G0E063 as tb1_G0E063"
        SQLSTR &= ",tb1.G0E064 as tb1_G0E064"
        SQLSTR &= ",tb1.G0E139 as tb1_G0E139"
        SQLSTR &= ",tb1.G0E066 as tb1_G0E066"
        SQLSTR &= ",tb1.G0E067 as tb1_G0E067"
        SQLSTR &= ",tb1.G0E068 as tb1_G0E068"
        SQLSTR &= ",tb1.G0E069 as tb1_G0E069"
        SQLSTR &= ",tb1.G0E070 as tb1_G0E070"
        SQLSTR &= ",tb1.G0E071 as tb1_G0E071"
        SQLSTR &= ",tb1.G0E072 as tb1_G0E072"
        SQLSTR &= ",tb1.G0E073 as tb1_G0E073"
        SQLSTR &= ",tb1.G0E074 as tb1_G0E074"
        SQLSTR &= ",tb1.G0E075 as tb1_G0E075"
        SQLSTR &= ",tb1.G0E076 as tb1_G0E076"
        SQLSTR &= ",tb1.G0E077 as tb1_G0E077"
        SQLSTR &= ",tb1.G0E078 as tb1_G0E078"
        SQLSTR &= ",tb1.G0E079 as tb1_G0E079"
        SQLSTR &= ",tb1.G0E080 as tb1_G0E080"
        SQLSTR &= ",tb1.G0E081 as tb1_G0E081"
        SQLSTR &= ",tb1.G0E082 as tb1_G0E082"
        SQLSTR &= ",tb1.G0E083 as tb1_G0E083"
        SQLSTR &= ",tb1.G0E084 as tb1_G0E084"
        SQLSTR &= ",tb1.G0E085 as tb1_G0E085"
        SQLSTR &= ",tb1.G0E086 as tb1_G0E086"
        SQLSTR &= ",tb1.G0E087 as tb1_G0E087"
        SQLSTR &= ",tb1.G0E088 as tb1_G0E088"
        SQLSTR &= ",tb1.G0E089 as tb1_G0E089"
        SQLSTR &= ",tb1.G0E090 as tb1_G0E090"
        SQLSTR &= ",tb1.G0E140 as tb1_G0E140"
        SQLSTR &= ",tb1.G0E141 as tb1_G0E141"
        SQLSTR &= ",tb1.G0E142 as tb1_G0E142"
        SQLSTR &= ",tb1.G0E143 as tb1_G0E143"
        SQLSTR &= ",tb1.G0E144 as tb1_G0E144"
        SQLSTR &= ",tb1.G0E162 as tb1_G0E162"
        SQLSTR &= ",tb1.G0E165 as tb1_G0E165"
        SQLSTR &= ",tb1.G0E156 as tb1_G0E156"
        SQLSTR &= ",tb1.G0E004 as tb1_G0E004"
        SQLSTR &= ",tb1.G0E008 as tb1_G0E008"
        SQLSTR &= ",tb1.G0E012 as tb1_G0E012"
        SQLSTR &= ",tb1.G0E016 as tb1_G0E016"
        SQLSTR &= ",tb1.G0E020 as tb1_G0E020"
        SQLSTR &= ",tb1.G0E177 as tb1_G0E177"
        SQLSTR &= ",tb1.G0E178 as tb1_G0E178"
        SQLSTR &= ",tb1.G0E179 as tb1_G0E179"
        SQLSTR &= ",tb1.G0E180 as tb1_G0E180"
        SQLSTR &= ",tb1.G0E181 as tb1_G0E181"
        SQLSTR &= ",tb1.G0E182 as tb1_G0E182"
        SQLSTR &= ",tb1.G0E184 as tb1_G0E184"
        SQLSTR &= ",tb1.MSG101 as tb1_MSG101"
        SQLSTR &= ",tb1.MSG102 as tb1_MSG102"
        SQLSTR &= ",tb1.MSG103 as tb1_MSG103"

        SQLSTR &= ", hm1.TNM as hm1_TNM"
        SQLSTR &= ", hm1.HNM as hm1_HNM"
        SQLSTR &= ", tm1.TNM as tm1_TNM"
        SQLSTR &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        SQLSTR &= ", jm1.印刷F as jm1_印刷F"
        SQLSTR &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        SQLSTR &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        SQLSTR &= ", gm1.GENGO as gm1_GENGO"
        SQLSTR &= ", gm1.SDATE as gm1_SDATE"
        SQLSTR &= ", gm2.GENGO as gm2_GENGO"
        SQLSTR &= ", gm2.SDATE as gm2_SDATE"

        SQLSTR &= " from GETUE0 as tb1"


        SQLSTR &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        SQLSTR &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' Status is again taken from the code-000 entry of 状況県F with DIV 'G'.
        SQLSTR &= " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='G'"

        SQLSTR &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        SQLSTR &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"

        ' Unlike GES印42, only HCD 000 qualifies. So with gikbn1 = 0, rows are returned only when
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 0. With gikbn1 = 1, the 000 row must have SEL = 1 in 保険者マスタ.
        SQLSTR &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  (tb1.HCD = 000) " & " and " & " (( " & gikbn1.ToString & " = 0 " & " and " & " tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ")" & " or " & " ( " & gikbn1.ToString & "= 1 " & " and " & "  (select SEL from 保険者マスタ where " & " TCD = tb1.TCD and HCD = tb1.HCD) " & " = 1))"

        SQLSTR &= " order by tb1.tcd, tb1.hcd"
        SQLSTR &= ";"

        Try
            If PrintExec("GES印51", SQLSTR) = True Then GES印51_Print = True

        Catch ex As Exception
            Throw New Exception("GES印51" & ex.Message, ex)
        End Try


        Return GES印51_Print
    End Function

    '保険者の状況一覧表
    Public Function GF0印52_Print() As Boolean
        ' Reads per-insurer rows from GETUF0 and GETUF04 rather than the code-000 summary rows
        ' used by the GES reports.
        GF0印52_Print = False
        Dim SQLSTR As String = ""

        SQLSTR = "select "
        SQLSTR &= " tb1.TUKI as tb1_TUKI"
        SQLSTR &= ",tb1.NENDO as tb1_NENDO"
        SQLSTR &= ",tb1.TCD as tb1_TCD"
        SQLSTR &= ",tb1.HCD as tb1_HCD"
        SQLSTR &= ",tb1.G0F065 as tb1_G0F065"
        SQLSTR &= ",tb1.G0F083 as tb1_G0F083"
        SQLSTR &= ",tb1.G0F066 as tb1_G0F066"
        SQLSTR &= ",tb1.G0F084 as tb1_G0F084"
        SQLSTR &= ",tb1.G0F067 as tb1_G0F067"
        SQLSTR &= ",tb1.G0F085 as tb1_G0F085"
        SQLSTR &= ",tb1.G0F068 as tb1_G0F068"
        SQLSTR &= ",tb1.G0F086 as tb1_G0F086"
        SQLSTR &= ",tb1.G0F069 as tb1_G0F069"
        SQLSTR &= ",tb1.G0F087 as tb1_G0F087"
        SQLSTR &= ",tb1.G0F120 as tb1_G0F120"
        SQLSTR &= ",tb1.G0F123 as tb1_G0F123"
        SQLSTR &= ",tb1.G0F126 as tb1_G0F126"
        SQLSTR &= ",tb1.G0F129 as tb1_G0F129"
        SQLSTR &= ",tb1.G0F070 as tb1_G0F070"
        SQLSTR &= ",tb1.G0F088 as tb1_G0F088"
        SQLSTR &= ",tb1.G0F071 as tb1_G0F071"
        SQLSTR &= ",tb1.G0F090 as tb1_G0F090"
        SQLSTR &= ",tb1.G0F072 as tb1_G0F072"
        SQLSTR &= ",tb1.G0F091 as tb1_G0F091"
        SQLSTR &= ",tb1.G0F073 as tb1_G0F073"
        SQLSTR &= ",tb1.G0F092 as tb1_G0F092"
        SQLSTR &= ",tb1.G0F074 as tb1_G0F074"
        SQLSTR &= ",tb1.G0F093 as tb1_G0F093"
        SQLSTR &= ",tb1.G0F075 as tb1_G0F075"
        SQLSTR &= ",tb1.G0F094 as tb1_G0F094"
        SQLSTR &= ",tb1.G0F121 as tb1_G0F121"
        SQLSTR &= ",tb1.G0F124 as tb1_G0F124"
        SQLSTR &= ",tb1.G0F127 as tb1_G0F127"
        SQLSTR &= ",tb1.G0F130 as tb1_G0F130"
        SQLSTR &= ",tb1.G0F076 as tb1_G0F076"
        SQLSTR &= ",tb1.G0F095 as tb1_G0F095"
        SQLSTR &= ",tb1.G0F077 as tb1_G0F077"
        SQLSTR &= ",tb1.G0F078 as tb1_G0F078"
        SQLSTR &= ",tb1.G0F079 as tb1_G0F079"
        SQLSTR &= ",tb1.G0F080 as tb1_G0F080"
        SQLSTR &= ",tb1.G0F081 as tb1_G0F081"
        SQLSTR &= ",tb1.G0F122 as tb1_G0F122"
        SQLSTR &= ",tb1.G0F128 as tb1_G0F128"
        SQLSTR &= ",tb1.G0F082 as tb1_G0F082"
        SQLSTR &= ",tb1.G0F097 as tb1_G0F097"
        SQLSTR &= ",tb1.G0F098 as tb1_G0F098"
        SQLSTR &= ",tb1.G0F099 as tb1_G0F099"
        SQLSTR &= ",tb1.G0F100 as tb1_G0F100"
        SQLSTR &= ",tb1.G0F101 as tb1_G0F101"
        SQLSTR &= ",tb1.G0F125 as tb1_G0F125"
        SQLSTR &= ",tb1.G0F131 as tb1_G0F131"
        SQLSTR &= ",tb1.G0F102 as tb1_G0F102"
        SQLSTR &= ",tb1.MSG301 as tb1_MSG301"
        SQLSTR &= ",tb1.MSG302 as tb1_MSG302"
        SQLSTR &= ",tb1.MSG303 as tb1_MSG303"
        SQLSTR &= ",tb2.G0F516 as tb2_G0F516"
        SQLSTR &= ",tb2.G0F517 as tb2_G0F517"
        SQLSTR &= ",tb2.G0F518 as tb2_G0F518"
        SQLSTR &= ",tb2.G0F519 as tb2_G0F519"
        SQLSTR &= ",tb2.G0F520 as tb2_G0F520"
        SQLSTR &= ",tb2.G0F521 as tb2_G0F521"
        SQLSTR &= ",tb2.G0F522 as tb2_G0F522"
        SQLSTR &= ",tb2.G0F523 as tb2_G0F523"
        SQLSTR &= ",tb2.G0F524 as tb2_G0F524"
        SQLSTR &= ",tb2.G0F525 as tb2_G0F525"
        SQLSTR &= ",tb2.G0F526 as tb2_G0F526"
        SQLSTR &= ",tb2.G0F527 as tb2_G0F527"
        SQLSTR &= ",tb2.G0F528 as tb2_G0F528"
        SQLSTR &= ",tb2.G0F529 as tb2_G0F529"
        SQLSTR &= ",tb2.G0F530 as tb2_G0F530"
        SQLSTR &= ",tb2.G0F531 as tb2_G0F531"
        SQLSTR &= ",tb2.G0F532 as tb2_G0F532"
        SQLSTR &= ",tb2.G0F533 as tb2_G0F533"
        SQLSTR &= ",tb2.G0F534 as tb2_G0F534"
        SQLSTR &= ",tb2.G0F535 as tb2_G0F535"
        SQLSTR &= ",tb2.G0F536 as tb2_G0F536"
        SQLSTR &= ",tb2.G0F537 as tb2_G0F537"
        SQLSTR &= ",tb2.G0F538 as tb2_G0F538"
        SQLSTR &= ",tb2.G0F539 as tb2_G0F539"
        SQLSTR &= ", hm1.TNM as hm1_TNM"
        SQLSTR &= ", hm1.HNM as hm1_HNM"
        SQLSTR &= ", tm1.TNM as tm1_TNM"
        SQLSTR &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        SQLSTR &= ", jm1.印刷F as jm1_印刷F"
        SQLSTR &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        SQLSTR &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' sm1_NAME comes from the 作成者マスタ join below and is NULL when no matching creator row
        ' exists.
        SQLSTR &= ", sm1.NAME as sm1_NAME"
        SQLSTR &= ", gm1.GENGO as gm1_GENGO"
        SQLSTR &= ", gm1.SDATE as gm1_SDATE"
        SQLSTR &= ", gm2.GENGO as gm2_GENGO"
        SQLSTR &= ", gm2.SDATE as gm2_SDATE"


        SQLSTR &= " from GETUF0 as tb1"

        ' An inner join, so a GETUF0 row with no GETUF04 row for the same TCD, HCD and TUKI is
        ' dropped from the report.
        SQLSTR &= " inner join GETUF04 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.TUKI =  tb2.TUKI"

        SQLSTR &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        SQLSTR &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Unlike the GES reports, status comes from 状況F and is matched on the row's own HCD, so
        ' each insurer carries its own print flag and check date and time.
        SQLSTR &= " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='G'"
        ' Only the creator entry with SCD 1 and DIV 'F' is joined; a second matching row would
        ' repeat the report row.
        SQLSTR &= " left join 作成者マスタ as sm1 on sm1.TCD=tb1.TCD and sm1.HCD=tb1.HCD and sm1.SCD=1 and sm1.DIV='F'"

        SQLSTR &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        SQLSTR &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"


        ' Filters on TUKI alone, with no NENDO condition, and on the numeric range 1 to 299 (the
        ' literals 001 and 299 are read as numbers). With gikbn1 = 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 12, only
        ' insurer 12 is returned. With gikbn1 = 1, every insurer in that range whose SEL is 1 is
        ' returned.
        SQLSTR &= "  where tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  tb1.HCD between 001 and 299 " & " and " & " (( " & gikbn1.ToString & " = 0 " & " and " & " tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ")" & " or " & " ( " & gikbn1.ToString & "= 1 " & " and " & "  (select SEL from 保険者マスタ where " & " TCD = tb1.TCD and HCD = tb1.HCD) " & " = 1))"

        SQLSTR &= " order by tb1.tcd, tb1.hcd"
        SQLSTR &= ";"

        Try
            If PrintExec("GF0印52", SQLSTR) = True Then GF0印52_Print = True

        Catch ex As Exception
            ' Wraps the failure the same way as the GES functions, prefixing this report's
            ' identifier.
            Throw New Exception("GF0印52" & ex.Message, ex)
        End Try

        ' True only when PrintExec returned True for the GF0印52 statement.
        Return GF0印52_Print
    End Function

End Class
