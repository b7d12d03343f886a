' Builds the SQL behind two J0600-series reports and hands each query to PrintExec under the
' report's name. Each print function assembles one SELECT string piece by piece: data columns from
' the report's work tables, era labels computed in VB from gﾈﾝﾄﾞ, left joins to 保険者マスタ, 都道府県ﾏｽﾀ,
' 状況F and GENGO, and filters on the shared globals gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and
' gikbn1. Those globals are read while the string is built, so they must be set before either
' function is called. The two functions differ in their source tables, their column lists and
' which year labels use GetWarekiR.
Imports TALBETRA.ClsCommon
Imports TALBETRA.ClsCommonData
Imports TALBETRA.ClsCommonSQL
Imports System.Web
Imports System.Web.UI.Page
Imports Microsoft.ReportingServices.RdlExpressions.ExpressionHostObjectModel
Imports Microsoft.Reporting.WebForms
Imports Microsoft.VisualBasic
Imports Microsoft.SqlServer.Server
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Security.Cryptography
Imports System.Web.UI
Imports wsJ

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

#Region "共通"

#End Region
#Region "J0600系帳票印刷"
    ''' <summary>
    ''' Returns True only when PrintExec reports success for "J06006印". It returns False when
    ''' PrintExec returns False, and it rethrows any exception with the report name prefixed.
    ''' </summary>
    Public Function J06006印_Print() As Boolean
        ' Sets the default result, so any path that does not reach the success branch returns
        ' False.
        J06006印_Print = False
        Dim s As String = ""
        '共通SQL項目
        s = "select "
        ' The report layout reads columns by these tb1_/tb2_ aliases, so the alias names must stay
        ' in step with the report definition.
        s += " tb1.J1021 as tb1_J1021"
        s += ",tb1.J1031 as tb1_J1031"
        s += ",tb1.J1201 as tb1_J1201"
        s += ",tb1.J1205 as tb1_J1205"
        s += ",tb1.J1211 as tb1_J1211"
        s += ",tb1.J1215 as tb1_J1215"

        s += ",tb1.NENDO as tb1_NENDO"
        s += ",tb1.TCD as tb1_TCD"
        s += ",tb1.HCD as tb1_HCD"
        s += ",tb1.J2021 as tb1_J2021"
        s += ",tb1.J2031 as tb1_J2031"
        s += ",tb1.J2201 as tb1_J2201"
        s += ",tb1.J2205 as tb1_J2205"
        s += ",tb1.J2211 as tb1_J2211"
        s += ",tb1.J2215 as tb1_J2215"
        s += ",tb1.J104001 as tb1_J104001"
        s += ",tb1.J104002 as tb1_J104002"
        s += ",tb1.J104003 as tb1_J104003"
        s += ",tb1.J104004 as tb1_J104004"
        s += ",tb1.J104005 as tb1_J104005"
        s += ",tb1.J104006 as tb1_J104006"
        s += ",tb1.J104007 as tb1_J104007"
        s += ",tb1.J104008 as tb1_J104008"
        s += ",tb1.J104009 as tb1_J104009"
        s += ",tb1.J104010 as tb1_J104010"
        s += ",tb1.J104011 as tb1_J104011"
        s += ",tb1.J104012 as tb1_J104012"
        s += ",tb1.J104013 as tb1_J104013"
        s += ",tb1.J104014 as tb1_J104014"
        s += ",tb1.J104015 as tb1_J104015"
        s += ",tb1.J104101 as tb1_J104101"
        s += ",tb1.J104102 as tb1_J104102"
        s += ",tb1.J104103 as tb1_J104103"
        s += ",tb1.J104104 as tb1_J104104"
        s += ",tb1.J104105 as tb1_J104105"
        s += ",tb1.J104106 as tb1_J104106"
        s += ",tb1.J104107 as tb1_J104107"
        s += ",tb1.J104108 as tb1_J104108"
        s += ",tb1.J104109 as tb1_J104109"
        s += ",tb1.J104110 as tb1_J104110"
        s += ",tb1.J104111 as tb1_J104111"
        s += ",tb1.J104112 as tb1_J104112"
        s += ",tb1.J104113 as tb1_J104113"
        s += ",tb1.J104114 as tb1_J104114"
        s += ",tb1.J104115 as tb1_J104115"
        s += ",tb1.J104401 as tb1_J104401"
        s += ",tb1.J104402 as tb1_J104402"
        s += ",tb1.J104403 as tb1_J104403"
        s += ",tb1.J104404 as tb1_J104404"
        s += ",tb1.J104405 as tb1_J104405"
        s += ",tb1.J104406 as tb1_J104406"
        s += ",tb1.J104407 as tb1_J104407"
        s += ",tb1.J104408 as tb1_J104408"
        s += ",tb1.J104409 as tb1_J104409"
        s += ",tb1.J104410 as tb1_J104410"
        s += ",tb1.J104411 as tb1_J104411"
        s += ",tb1.J104412 as tb1_J104412"
        s += ",tb1.J104413 as tb1_J104413"
        s += ",tb1.J104414 as tb1_J104414"
        s += ",tb1.J104415 as tb1_J104415"
        s += ",tb1.J104501 as tb1_J104501"
        s += ",tb1.J104502 as tb1_J104502"
        s += ",tb1.J104503 as tb1_J104503"
        s += ",tb1.J104504 as tb1_J104504"
        s += ",tb1.J104505 as tb1_J104505"
        s += ",tb1.J104506 as tb1_J104506"
        s += ",tb1.J104507 as tb1_J104507"
        s += ",tb1.J104508 as tb1_J104508"
        s += ",tb1.J104509 as tb1_J104509"
        s += ",tb1.J104510 as tb1_J104510"
        s += ",tb1.J104511 as tb1_J104511"
        s += ",tb1.J104512 as tb1_J104512"
        s += ",tb1.J104513 as tb1_J104513"
        s += ",tb1.J104514 as tb1_J104514"
        s += ",tb1.J104515 as tb1_J104515"
        s += ",tb1.J204001 as tb1_J204001"
        s += ",tb1.J204002 as tb1_J204002"
        s += ",tb1.J204003 as tb1_J204003"
        s += ",tb1.J204004 as tb1_J204004"
        s += ",tb1.J204005 as tb1_J204005"
        s += ",tb1.J204006 as tb1_J204006"
        s += ",tb1.J204007 as tb1_J204007"
        s += ",tb1.J204008 as tb1_J204008"
        s += ",tb1.J204009 as tb1_J204009"
        s += ",tb1.J204101 as tb1_J204101"
        s += ",tb1.J204102 as tb1_J204102"
        s += ",tb1.J204103 as tb1_J204103"
        s += ",tb1.J204104 as tb1_J204104"
        s += ",tb1.J204105 as tb1_J204105"
        s += ",tb1.J204106 as tb1_J204106"
        s += ",tb1.J204107 as tb1_J204107"
        s += ",tb1.J204108 as tb1_J204108"
        s += ",tb1.J204109 as tb1_J204109"
        s += ",tb1.J204401 as tb1_J204401"
        s += ",tb1.J204402 as tb1_J204402"
        s += ",tb1.J204403 as tb1_J204403"
        s += ",tb1.J204404 as tb1_J204404"
        s += ",tb1.J204405 as tb1_J204405"
        s += ",tb1.J204406 as tb1_J204406"
        s += ",tb1.J204407 as tb1_J204407"
        s += ",tb1.J204408 as tb1_J204408"
        s += ",tb1.J204409 as tb1_J204409"
        s += ",tb1.J204501 as tb1_J204501"
        s += ",tb1.J204502 as tb1_J204502"
        s += ",tb1.J204503 as tb1_J204503"
        s += ",tb1.J204504 as tb1_J204504"
        s += ",tb1.J204505 as tb1_J204505"
        s += ",tb1.J204506 as tb1_J204506"
        s += ",tb1.J204507 as tb1_J204507"
        s += ",tb1.J204508 as tb1_J204508"
        s += ",tb1.J204509 as tb1_J204509"

        ' These columns come from the inner-joined JISY07002B. A tb1 row with no tb2 row for the
        ' same NENDO/TCD/HCD is dropped from the report.
        s += ",tb2.J3021 as tb2_J3021"
        s += ",tb2.J3031 as tb2_J3031"
        s += ",tb2.J3201 as tb2_J3201"
        s += ",tb2.J3205 as tb2_J3205"
        s += ",tb2.J3211 as tb2_J3211"
        s += ",tb2.J3215 as tb2_J3215"
        s += ",tb2.J4021 as tb2_J4021"
        s += ",tb2.J4031 as tb2_J4031"
        s += ",tb2.J4201 as tb2_J4201"
        s += ",tb2.J4205 as tb2_J4205"
        s += ",tb2.J4211 as tb2_J4211"
        s += ",tb2.J4215 as tb2_J4215"
        s += ",tb2.J5211 as tb2_J5211"
        s += ",tb2.J5215 as tb2_J5215"
        s += ",tb2.J1191 as tb2_J1191"
        s += ",tb2.J2191 as tb2_J2191"
        s += ",tb2.J3191 as tb2_J3191"
        s += ",tb2.J4191 as tb2_J4191"
        s += ",tb2.J5191 as tb2_J5191"
        s += ",tb2.J304001 as tb2_J304001"
        s += ",tb2.J304002 as tb2_J304002"
        s += ",tb2.J304003 as tb2_J304003"
        s += ",tb2.J304004 as tb2_J304004"
        s += ",tb2.J304005 as tb2_J304005"
        s += ",tb2.J304006 as tb2_J304006"
        s += ",tb2.J304007 as tb2_J304007"
        s += ",tb2.J304008 as tb2_J304008"
        s += ",tb2.J304009 as tb2_J304009"
        s += ",tb2.J304101 as tb2_J304101"
        s += ",tb2.J304102 as tb2_J304102"
        s += ",tb2.J304103 as tb2_J304103"
        s += ",tb2.J304104 as tb2_J304104"
        s += ",tb2.J304105 as tb2_J304105"
        s += ",tb2.J304106 as tb2_J304106"
        s += ",tb2.J304107 as tb2_J304107"
        s += ",tb2.J304108 as tb2_J304108"
        s += ",tb2.J304109 as tb2_J304109"
        s += ",tb2.J304401 as tb2_J304401"
        s += ",tb2.J304402 as tb2_J304402"
        s += ",tb2.J304403 as tb2_J304403"
        s += ",tb2.J304404 as tb2_J304404"
        s += ",tb2.J304405 as tb2_J304405"
        s += ",tb2.J304406 as tb2_J304406"
        s += ",tb2.J304407 as tb2_J304407"
        s += ",tb2.J304408 as tb2_J304408"
        s += ",tb2.J304409 as tb2_J304409"
        s += ",tb2.J304501 as tb2_J304501"
        s += ",tb2.J304502 as tb2_J304502"
        s += ",tb2.J304503 as tb2_J304503"
        s += ",tb2.J304504 as tb2_J304504"
        s += ",tb2.J304505 as tb2_J304505"
        s += ",tb2.J304506 as tb2_J304506"
        s += ",tb2.J304507 as tb2_J304507"
        s += ",tb2.J304508 as tb2_J304508"
        s += ",tb2.J304509 as tb2_J304509"
        s += ",tb2.J404001 as tb2_J404001"
        s += ",tb2.J404002 as tb2_J404002"
        s += ",tb2.J404003 as tb2_J404003"
        s += ",tb2.J404004 as tb2_J404004"
        s += ",tb2.J404005 as tb2_J404005"
        s += ",tb2.J404006 as tb2_J404006"
        s += ",tb2.J404007 as tb2_J404007"
        s += ",tb2.J404008 as tb2_J404008"
        s += ",tb2.J404009 as tb2_J404009"
        s += ",tb2.J404101 as tb2_J404101"
        s += ",tb2.J404102 as tb2_J404102"
        s += ",tb2.J404103 as tb2_J404103"
        s += ",tb2.J404104 as tb2_J404104"
        s += ",tb2.J404105 as tb2_J404105"
        s += ",tb2.J404106 as tb2_J404106"
        s += ",tb2.J404107 as tb2_J404107"
        s += ",tb2.J404108 as tb2_J404108"
        s += ",tb2.J404109 as tb2_J404109"
        s += ",tb2.J404401 as tb2_J404401"
        s += ",tb2.J404402 as tb2_J404402"
        s += ",tb2.J404403 as tb2_J404403"
        s += ",tb2.J404404 as tb2_J404404"
        s += ",tb2.J404405 as tb2_J404405"
        s += ",tb2.J404406 as tb2_J404406"
        s += ",tb2.J404407 as tb2_J404407"
        s += ",tb2.J404408 as tb2_J404408"
        s += ",tb2.J404409 as tb2_J404409"
        s += ",tb2.J404501 as tb2_J404501"
        s += ",tb2.J404502 as tb2_J404502"
        s += ",tb2.J404503 as tb2_J404503"
        s += ",tb2.J404504 as tb2_J404504"
        s += ",tb2.J404505 as tb2_J404505"
        s += ",tb2.J404506 as tb2_J404506"
        s += ",tb2.J404507 as tb2_J404507"
        s += ",tb2.J404508 as tb2_J404508"
        s += ",tb2.J404509 as tb2_J404509"

        ' The four year labels are computed in VB and embedded as string literals, so every row
        ' carries the same values. They cover gﾈﾝﾄﾞ minus two years through plus one year, with
        ' spaces stripped.
        s += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        s += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        s += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        s += ",'" & cm.GetWareki(DateAdd("yyyy", +1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"

        s += ", hm1.TNM as hm1_TNM"
        s += ", hm1.HNM as hm1_HNM"
        s += ", tm1.TNM as tm1_TNM"
        ' Prints oldhcd when it is positive and hcd otherwise, as three-digit zero-padded text.
        ' For example, hcd 7 with oldhcd 0 or null gives '007'.
        s += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        s += ", jm1.印刷F as jm1_印刷F"
        s += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' Only the time part is formatted here. ﾁｪｯｸ日付 is passed through unchanged.
        s += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        s += ", gm1.GENGO as gm1_GENGO"
        s += ", gm1.SDATE as gm1_SDATE"
        s += ", gm2.GENGO as gm2_GENGO"
        s += ", gm2.SDATE as gm2_SDATE"
        s += ", gm3.GENGO as gm3_GENGO"
        s += ", gm3.SDATE as gm3_SDATE"
        ' In VB, And binds tighter than Or, so the test reads (1..299) Or 0 Or 999. Numbers 150, 0
        ' and 999 step back three months from gﾈﾝｹﾞﾂ, and 500 steps back two. For example, gﾈﾝｹﾞﾂ
        ' 2020-06-01 with number 150 gives 2020-03-01. IIf evaluates both DateAdd calls before it
        ' chooses one.
        Dim pstDate As DateTime = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' pstDate is concatenated with the default DateTime-to-string conversion of the current
        ' culture. The text of stuki therefore follows the server's culture settings.
        s += ",'" & pstDate & "' as stuki"
        '共通SQL項目　ここまで
        '表示テーブル
        s += " from JISY07001B as tb1"
        ' The inner join on all three keys pairs each tb1 row with its matching tb2 row for the
        ' same year, prefecture and HCD.
        s += " inner join JISY07002B as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        '共通FROM
        s += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        s += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping by every selected column removes exact duplicate 状況F rows. Rows for one key
        ' that differ in 印刷F or the check date/time still each match, and they multiply the report
        ' rows. The DIV='J' test sits in the join, so a missing status row leaves the jm1 columns
        ' null instead of dropping tb1.
        s += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' Finds the GENGO row whose SDATE..EDATE range contains gﾈﾝﾄﾞ, compared as yyyyMMdd text.
        ' If no range matches, the columns are null. If ranges overlap, each match duplicates the
        ' rows.
        s += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' Same lookup for gﾈﾝｹﾞﾂ. gm3 below uses pstDate, so the era of the shifted month can
        ' differ from gm2 when the shift crosses an era start.
        s += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        s += " left join GENGO as gm3 on gm3.SDATE <= '" & pstDate.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & pstDate.ToString("yyyyMMdd") & "'"

        '表示テーブル　ここまで
        s += "  where tb1.NENDO =  " & "'" & gﾈﾝﾄﾞ & "' "
        s += " and "
        ' The prefecture number goes in unquoted, as a numeric literal.
        s += " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        s += " and "
        ' With gikbn1 = 0, only the single HCD given by gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is printed. With gikbn1 = 1,
        ' every HCD whose 保険者マスタ.SEL is 1 is printed. Any other gikbn1 value matches nothing. The
        ' scalar subquery fails if a TCD/HCD pair has more than one master row.
        s += " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 " & " and   " & gikbn1.ToString & "= 1))"

        s += "  and "
        ' 001 is the number 1, so only HCD 1 to 299 pass. For example, gikbn1 = 0 with
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 500 returns no rows.
        s += " tb1.HCD between 001 and 299"

        ' Rows reach the report sorted by the raw hcd, not by the displayed hm1_hcd. Where oldhcd
        ' is set, the printed codes can appear out of order.
        s += " order by tb1.hcd"


        s += ";"

        Try
            '実行
            If PrintExec("J06006印", s) = True Then
                J06006印_Print = True
            End If

        Catch ex As Exception
            ' The report name is joined to the message with no separator. The original exception
            ' is kept as InnerException.
            Throw New Exception("J06006印" & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Same flow as J06006印_Print, but it reads a single table, JISY07001C, with a short column
    ''' list. It returns True only when PrintExec succeeds for "J0600B印".
    ''' </summary>
    Public Function J0600B印_Print() As Boolean
        ' Defaults the result to False until PrintExec confirms success.
        J0600B印_Print = False
        Dim s As String = ""
        '共通SQL項目
        s = "select "
        s += " tb1.NENDO as tb1_NENDO"
        s += ",tb1.TCD as tb1_TCD"
        s += ",tb1.HCD as tb1_HCD"
        s += ",tb1.J5222 as tb1_J5222"
        s += ",tb1.J5211 as tb1_J5211"
        s += ",tb1.J5212 as tb1_J5212"
        s += ",tb1.J5214 as tb1_J5214"
        s += ",tb1.J5223 as tb1_J5223"
        s += ",tb1.J5225 as tb1_J5225"
        s += ",tb1.J5241 as tb1_J5241"
        s += ",tb1.J5301 as tb1_J5301"
        s += ",tb1.J5303 as tb1_J5303"
        s += ",tb1.J5311 as tb1_J5311"
        s += ",tb1.J5313 as tb1_J5313"
        s += ",tb1.J5264 as tb1_J5264"
        s += ",tb1.J5252 as tb1_J5252"
        s += ",tb1.J5302 as tb1_J5302"
        s += ",tb1.J5312 as tb1_J5312"
        ' Here the labels for two years back and the current year come from GetWarekiR, while the
        ' other two still use GetWareki. The label formats can therefore differ within one row.
        s += ",'" & cm.GetWarekiR(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        s += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        s += ",'" & cm.GetWarekiR(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        s += ",'" & cm.GetWareki(DateAdd("yyyy", +1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"

        s += ", hm1.TNM as hm1_TNM"
        s += ", hm1.HNM as hm1_HNM"
        s += ", tm1.TNM as tm1_TNM"
        s += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        s += ", jm1.印刷F as jm1_印刷F"
        s += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        s += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        s += ", gm1.GENGO as gm1_GENGO"
        s += ", gm1.SDATE as gm1_SDATE"
        s += ", gm2.GENGO as gm2_GENGO"
        s += ", gm2.SDATE as gm2_SDATE"
        s += ", gm3.GENGO as gm3_GENGO"
        s += ", gm3.SDATE as gm3_SDATE"
        ' The same month shift as in J06006印: numbers 1–299, 0 and 999 go back three months from
        ' gﾈﾝｹﾞﾂ, and all others go back two.
        Dim pstDate As DateTime = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        s += ",'" & pstDate & "' as stuki"
        '共通SQL項目　ここまで
        '表示テーブル
        s += " from JISY07001C as tb1"

        '共通FROM
        s += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        s += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The same de-duplicating status join as in J06006印. Differing status rows for one key
        ' still multiply the output.
        s += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        s += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        s += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' gm3 gives the era that holds pstDate. It is null if no GENGO range covers that date.
        s += " left join GENGO as gm3 on gm3.SDATE <= '" & pstDate.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & pstDate.ToString("yyyyMMdd") & "'"

        '表示テーブル　ここまで
        s += "  where tb1.NENDO =  " & "'" & gﾈﾝﾄﾞ & "' "
        s += " and "
        s += " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        s += " and "
        ' The same selection rule: gikbn1 = 0 picks one HCD, gikbn1 = 1 picks every HCD with SEL =
        ' 1, and any other value picks none.
        s += " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 " & " and   " & gikbn1.ToString & "= 1))"

        s += "  and "
        ' Restricts output to HCD 1 to 299, whatever gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ or the SEL flags select.
        s += " tb1.HCD between 001 and 299"

        s += " order by tb1.hcd"


        s += ";"

        Try
            '実行
            If PrintExec("J0600B印", s) = True Then
                J0600B印_Print = True
            End If

        Catch ex As Exception
            ' The exception is rewrapped with the report name as a message prefix, and the
            ' original is kept as InnerException.
            Throw New Exception("J0600B印" & ex.Message, ex)
        End Try

    End Function

#End Region

End Class
