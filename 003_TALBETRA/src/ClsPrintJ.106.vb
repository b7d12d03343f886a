' Builds and runs three print reports, each assembling one SQL select string from page-level
' settings (gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gikbn1) and passing it to PrintExec with
' a report ID. All three share one query shape: tb1 columns, names from 保険者マスタ and 都道府県ﾏｽﾀ, a
' status row from 状況F, eleven era-formatted year strings from cm.GetWareki, and three GENGO era
' lookups. They differ only in the source table, the tb1 columns picked and the DIV value filtered
' on. Each function reads those settings directly while building the string, so they have to be
' set before any of them is called.
Option Strict Off
Imports Microsoft.VisualBasic

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Prints report J09012印 from JISY101 rows with DIV 1. It returns True only when PrintExec
    ''' reports success and False otherwise, and it rethrows any PrintExec failure with the report
    ''' ID prefixed to the message.
    ''' </summary>
    Function J09012印_Print() As Boolean
        ' Defaulting to False means any path that does not reach a successful PrintExec returns
        ' False.
        J09012印_Print = False

        '印刷
        Dim ASQL As String = ""
        ' wDATE is derived from gﾈﾝｹﾞﾂ further down and is used twice: as the stuki column and as
        ' the date for the gm3 era lookup.
        Dim wDATE As Date

        ' Every output column gets its table prefix as an alias (tb1_, hm1_, jm1_, gm1_ ...), so
        ' same-named columns from different joins stay distinct in the result PrintExec receives.
        ASQL = "select "
        ASQL += " tb1.NENDO as tb1_NENDO"
        ASQL += ",tb1.TCD as tb1_TCD"
        ASQL += ",tb1.HCD as tb1_HCD"
        ASQL += ",tb1.J0332 as tb1_J0332"
        ASQL += ",tb1.J0532 as tb1_J0532"
        ASQL += ",tb1.J0311 as tb1_J0311"
        ASQL += ",tb1.J0321 as tb1_J0321"
        ASQL += ",tb1.J0331 as tb1_J0331"
        ASQL += ",tb1.J0511 as tb1_J0511"
        ASQL += ",tb1.J0521 as tb1_J0521"
        ASQL += ",tb1.J0531 as tb1_J0531"
        ASQL += ",tb1.J0051 as tb1_J0051"
        ASQL += ",tb1.J0061 as tb1_J0061"
        ASQL += ",tb1.J0071 as tb1_J0071"
        ASQL += ",tb1.J0333 as tb1_J0333"
        ASQL += ",tb1.J0533 as tb1_J0533"
        ASQL += ",tb1.J0211 as tb1_J0211"
        ASQL += ",tb1.J0221 as tb1_J0221"
        ASQL += ",tb1.J0231 as tb1_J0231"
        ASQL += ",tb1.J0232 as tb1_J0232"
        ASQL += ",tb1.J0233 as tb1_J0233"
        ' HNAME comes from the same 保険者マスタ row as hm1_HNM, but it is fetched by a scalar subquery
        ' on TCD and HCD rather than through the join.
        ASQL += ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"

        ' The era strings are computed in VB and embedded as quoted literals, so every result row
        ' carries identical values, with spaces from cm.GetWareki stripped. Wareki is for gﾈﾝﾄﾞ
        ' itself, and Wareki1 to Wareki5 step forward one to five years.
        ASQL += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        ASQL += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        ASQL += ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        ASQL += ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        ASQL += ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        ASQL += ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"

        ' Wareki01 to Wareki05 step back one to five years from gﾈﾝﾄﾞ; for example, Wareki03 is
        ' for three years earlier.
        ASQL += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        ASQL += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        ASQL += ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        ASQL += ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        ASQL += ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        ASQL += ", hm1.TNM as hm1_TNM"
        ASQL += ", hm1.HNM as hm1_HNM"
        ASQL += ", tm1.TNM as tm1_TNM"
        ' Shows oldhcd when it is positive and hcd otherwise, as three zero-padded digits. An
        ' oldhcd of 5 gives 005, while an oldhcd of 0 or null falls back to hcd, so 312 gives 312.
        ASQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ASQL += ", jm1.印刷F as jm1_印刷F"
        ASQL += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' Renders the time portion of ﾁｪｯｸ時間 as 24-hour HH:MM:SS text.
        ASQL += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' gm1, gm2 and gm3 are the GENGO rows whose SDATE to EDATE range covers gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and
        ' wDATE respectively. Each is a left join, so a date with no covering row yields null
        ' GENGO and SDATE columns rather than dropping the record.
        ASQL += ", gm1.GENGO as gm1_GENGO"
        ASQL += ", gm1.SDATE as gm1_SDATE"
        ASQL += ", gm2.GENGO as gm2_GENGO"
        ASQL += ", gm2.SDATE as gm2_SDATE"
        ASQL += ", gm3.GENGO as gm3_GENGO"
        ASQL += ", gm3.SDATE as gm3_SDATE"

        ' VB binds And tighter than Or, so this reads as (1 to 299) or 0 or 999. A gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ of
        ' 150, 0 or 999 moves wDATE back three months from gﾈﾝｹﾞﾂ, while 300 or 887 moves it back
        ' two. IIf evaluates both DateAdd calls before choosing.
        wDATE = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 _
                    Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, _
                    DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        ' stuki embeds wDATE through the default Date-to-String conversion rather than the
        ' yyyyMMdd format used in the gm3 join, so its text follows the current culture.
        ASQL += ",'" & wDATE & "' as stuki"

        ' J09012印 reads JISY101; the other two reports read JISY102.
        ASQL += " from JISY101 as tb1"
        ASQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        ASQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' jm1 groups 状況F on every column it returns, which collapses exact duplicate rows. Status
        ' rows that differ but share NENDO, TCD, HCD and DIV 'J' would each still match and repeat
        ' the tb1 row.
        ASQL += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' SDATE and EDATE are compared against the date as a quoted yyyyMMdd string, so a match
        ' depends on those columns holding the same eight-digit text form.
        ASQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ASQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ASQL += " left join GENGO as gm3 on gm3.SDATE <= '" & wDATE.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & wDATE.ToString("yyyyMMdd") & "'"

        ' gﾈﾝﾄﾞ is inserted inside quotes using its default string conversion, so rows match only
        ' when NENDO equals that text.
        ASQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" ' --年度

        ' The prefecture number is inserted unquoted, so TCD is compared as a number.
        ASQL += "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() '--都道府県が入力された場合

        ' With gikbn1 = 0, only the row whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ qualifies. With gikbn1 = 1,
        ' every row whose master SEL is 1 qualifies, and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ then affects only wDATE.
        ' Because gikbn1 is inlined as a literal, any other value, such as 2, makes both branches
        ' false and matches nothing.
        ASQL += "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0)" ' --単一
        ASQL += " or ( "
        ASQL += "(select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 " '保険者選択=一連括り　データで判定
        ASQL += " and   "
        ASQL += gikbn1.ToString() & "= 1"
        ASQL += "))" '--一連

        ' Both modes are also limited to HCD 300 to 887 inclusive, so in single mode a
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ outside that range, such as 150, returns no rows.
        ASQL += "  and  tb1.HCD between 300 and 887" ' 県本部・市町村等
        ' The unquoted literal 01 is the number 1. J09021印 filters on 00 at this point instead.
        ASQL += "  and  tb1.DIV = 01" ' 県本部・市町村等

        ' Sorting by HCD fixes the row order that is passed to PrintExec.
        ASQL += " order by tb1.hcd"
        ASQL += ";"
        ' Only PrintExec is inside the Try. An exception raised while building the string, for
        ' instance from cm.GetWareki, escapes without the report ID prefix.
        Try

            If PrintExec("J09012印", ASQL) = True Then
                J09012印_Print = True
            End If
        Catch ex As Exception
            ' The new message is the report ID immediately followed by the original message, with
            ' no separator, and the original exception is kept as InnerException.
            Throw New Exception("J09012印" & ex.Message, ex)
        End Try
        ' Returns the function variable, which is True only once PrintExec has returned True.
        Return J09012印_Print
    End Function
    ''' <summary>
    ''' Prints report J09021印 from JISY102 rows with DIV 0, with the same result and error handling
    ''' as J09012印_Print. Compared with that report, it adds the J01xx, J04xx and J06xx columns and
    ''' omits J0051, J0061 and J0071.
    ''' </summary>
    Function J09021印_Print() As Boolean
        J09021印_Print = False

        '印刷
        Dim ASQL As String = ""
        Dim wDATE As Date

        ASQL = "select "
        ASQL += " tb1.J0132 as tb1_J0132"
        ASQL += ",tb1.J0111 as tb1_J0111"
        ASQL += ",tb1.NENDO as tb1_NENDO"
        ASQL += ",tb1.TCD as tb1_TCD"
        ASQL += ",tb1.HCD as tb1_HCD"
        ASQL += ",tb1.J0232 as tb1_J0232"
        ASQL += ",tb1.J0332 as tb1_J0332"
        ASQL += ",tb1.J0432 as tb1_J0432"
        ASQL += ",tb1.J0532 as tb1_J0532"
        ASQL += ",tb1.J0121 as tb1_J0121"
        ASQL += ",tb1.J0131 as tb1_J0131"
        ASQL += ",tb1.J0211 as tb1_J0211"
        ASQL += ",tb1.J0221 as tb1_J0221"
        ASQL += ",tb1.J0231 as tb1_J0231"
        ASQL += ",tb1.J0311 as tb1_J0311"
        ASQL += ",tb1.J0321 as tb1_J0321"
        ASQL += ",tb1.J0331 as tb1_J0331"
        ASQL += ",tb1.J0411 as tb1_J0411"
        ASQL += ",tb1.J0421 as tb1_J0421"
        ASQL += ",tb1.J0431 as tb1_J0431"
        ASQL += ",tb1.J0511 as tb1_J0511"
        ASQL += ",tb1.J0521 as tb1_J0521"
        ASQL += ",tb1.J0531 as tb1_J0531"
        ASQL += ",tb1.J0133 as tb1_J0133"
        ASQL += ",tb1.J0233 as tb1_J0233"
        ASQL += ",tb1.J0333 as tb1_J0333"
        ASQL += ",tb1.J0433 as tb1_J0433"
        ASQL += ",tb1.J0533 as tb1_J0533"
        ASQL += ",tb1.J0611 as tb1_J0611"
        ASQL += ",tb1.J0621 as tb1_J0621"
        ASQL += ",tb1.J0631 as tb1_J0631"
        ASQL += ",tb1.J0632 as tb1_J0632"
        ASQL += ",tb1.J0633 as tb1_J0633"
        ASQL += ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"

        ASQL += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        ASQL += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        ASQL += ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        ASQL += ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        ASQL += ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        ASQL += ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"

        ASQL += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        ASQL += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        ASQL += ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        ASQL += ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        ASQL += ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        ASQL += ", hm1.TNM as hm1_TNM"
        ASQL += ", hm1.HNM as hm1_HNM"
        ASQL += ", tm1.TNM as tm1_TNM"
        ASQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ASQL += ", jm1.印刷F as jm1_印刷F"
        ASQL += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ASQL += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ASQL += ", gm1.GENGO as gm1_GENGO"
        ASQL += ", gm1.SDATE as gm1_SDATE"
        ASQL += ", gm2.GENGO as gm2_GENGO"
        ASQL += ", gm2.SDATE as gm2_SDATE"
        ASQL += ", gm3.GENGO as gm3_GENGO"
        ASQL += ", gm3.SDATE as gm3_SDATE"

        ' This is the same three-or-two-month rule as in J09012印_Print: with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 0 it
        ' moves back three months, and with 500 it moves back two.
        wDATE = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 _
                    Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, _
                    DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        ASQL += ",'" & wDATE & "' as stuki"

        ASQL += " from JISY102 as tb1"
        ASQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        ASQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ASQL += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ASQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ASQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ASQL += " left join GENGO as gm3 on gm3.SDATE <= '" & wDATE.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & wDATE.ToString("yyyyMMdd") & "'"

        ASQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" ' --年度

        ASQL += "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() '--都道府県が入力された場合

        ASQL += "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0)" ' --単一
        ASQL += " or ( "
        ASQL += "(select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 " '保険者選択=一連括り　データで判定
        ASQL += " and   "
        ASQL += gikbn1.ToString() & "= 1"
        ASQL += "))" '--一連

        ASQL += "  and  tb1.HCD between 300 and 887" ' 県本部・市町村等
        ' DIV 00 is the number 0, which separates this report's JISY102 rows from the DIV 1 rows
        ' printed by J09022印.
        ASQL += "  and  tb1.DIV = 00" ' 県本部・市町村等

        ASQL += " order by tb1.hcd"
        ASQL += ";"
        Try

            If PrintExec("J09021印", ASQL) = True Then
                J09021印_Print = True
            End If
        Catch ex As Exception
            Throw New Exception("J09021印" & ex.Message, ex)
        End Try
        Return J09021印_Print
    End Function
    ''' <summary>
    ''' Prints report J09022印 from JISY102 rows with DIV 1. Its columns match J09012印 without J0051,
    ''' J0061 and J0071, and with J0611 to J0633 added.
    ''' </summary>
    Function J09022印_Print() As Boolean
        J09022印_Print = False

        '印刷
        Dim ASQL As String = ""
        Dim wDATE As Date

        ASQL = "select "
        ASQL += " tb1.NENDO as tb1_NENDO"
        ASQL += ",tb1.TCD as tb1_TCD"
        ASQL += ",tb1.HCD as tb1_HCD"
        ASQL += ",tb1.J0332 as tb1_J0332"
        ASQL += ",tb1.J0532 as tb1_J0532"
        ASQL += ",tb1.J0311 as tb1_J0311"
        ASQL += ",tb1.J0321 as tb1_J0321"
        ASQL += ",tb1.J0331 as tb1_J0331"
        ASQL += ",tb1.J0511 as tb1_J0511"
        ASQL += ",tb1.J0521 as tb1_J0521"
        ASQL += ",tb1.J0531 as tb1_J0531"
        ASQL += ",tb1.J0333 as tb1_J0333"
        ASQL += ",tb1.J0533 as tb1_J0533"
        ASQL += ",tb1.J0611 as tb1_J0611"
        ASQL += ",tb1.J0621 as tb1_J0621"
        ASQL += ",tb1.J0631 as tb1_J0631"
        ASQL += ",tb1.J0632 as tb1_J0632"
        ASQL += ",tb1.J0633 as tb1_J0633"
        ASQL += ",tb1.J0211 as tb1_J0211"
        ASQL += ",tb1.J0221 as tb1_J0221"
        ASQL += ",tb1.J0231 as tb1_J0231"
        ASQL += ",tb1.J0232 as tb1_J0232"
        ASQL += ",tb1.J0233 as tb1_J0233"
        ASQL += ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"

        ASQL += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        ASQL += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        ASQL += ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        ASQL += ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        ASQL += ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        ASQL += ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"

        ASQL += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        ASQL += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        ASQL += ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        ASQL += ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        ASQL += ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        ASQL += ", hm1.TNM as hm1_TNM"
        ASQL += ", hm1.HNM as hm1_HNM"
        ASQL += ", tm1.TNM as tm1_TNM"
        ASQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ASQL += ", jm1.印刷F as jm1_印刷F"
        ASQL += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ASQL += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ASQL += ", gm1.GENGO as gm1_GENGO"
        ASQL += ", gm1.SDATE as gm1_SDATE"
        ASQL += ", gm2.GENGO as gm2_GENGO"
        ASQL += ", gm2.SDATE as gm2_SDATE"
        ASQL += ", gm3.GENGO as gm3_GENGO"
        ASQL += ", gm3.SDATE as gm3_SDATE"

        wDATE = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 _
                    Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, _
                    DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        ASQL += ",'" & wDATE & "' as stuki"

        ' This is the same table as J09021印, so the two reports' row sets differ only in the DIV
        ' filter applied below.
        ASQL += " from JISY102 as tb1"
        ASQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        ASQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ASQL += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ASQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ASQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ASQL += " left join GENGO as gm3 on gm3.SDATE <= '" & wDATE.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & wDATE.ToString("yyyyMMdd") & "'"

        ASQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" ' --年度

        ASQL += "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() '--都道府県が入力された場合

        ASQL += "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0)" ' --単一
        ASQL += " or ( "
        ASQL += "(select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 " '保険者選択=一連括り　データで判定
        ASQL += " and   "
        ASQL += gikbn1.ToString() & "= 1"
        ASQL += "))" '--一連

        ASQL += "  and  tb1.HCD between 300 and 887" ' 県本部・市町村等
        ' Uses DIV 1, the same value as J09012印 but applied here to JISY102.
        ASQL += "  and  tb1.DIV = 01" ' 県本部・市町村等

        ASQL += " order by tb1.hcd"
        ASQL += ";"
        Try

            If PrintExec("J09022印", ASQL) = True Then
                J09022印_Print = True
            End If
        Catch ex As Exception
            ' The prefix identifies which of the three reports failed, since all three wrap errors
            ' the same way.
            Throw New Exception("J09022印" & ex.Message, ex)
        End Try
        Return J09022印_Print
    End Function

End Class
