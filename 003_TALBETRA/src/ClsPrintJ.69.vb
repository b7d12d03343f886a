' Builds one SQL SELECT string and passes it, with the key "J060113Z印", to PrintExec; the function
' returns True only when PrintExec does. The query reads JISY07011 rows and left-joins 保険者マスタ,
' 都道府県ﾏｽﾀ, a de-duplicated view of 状況F and three GENGO rows. It adds literal columns computed in
' VB from gﾈﾝﾄﾞ and gﾈﾝｹﾞﾂ. The values gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gikbn1 are
' read, never written, so they must be set before this is called.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Data.OleDb
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    '***********************************************************************
    '     関数名 : J060113Z印_Print
    '     処  理 : 印刷データの作成
    '    戻り値 : True=正常  False=エラー有
    ''***********************************************************************
    Public Function J060113Z印_Print() As Boolean
        ' Starts False, so a False result from PrintExec leaves the function returning False.
        Dim names As Boolean = False
        Dim SqlSTR As String = ""
        'ヘッダ文字列編集
        SqlSTR = "select "
                ' Every column gets an explicit alias, and these aliases are the names the result
                ' set carries, so renaming one changes what the receiver of the result sees.
                SqlSTR = SqlSTR & " tb1.NENDO as tb1_NENDO"
                SqlSTR = SqlSTR & ",tb1.TCD as tb1_TCD"
                SqlSTR = SqlSTR & ",tb1.HCD as tb1_HCD"
                '区分Ｊ２２
                SqlSTR = SqlSTR & ",tb1.J2201 as tb1_J2201"
                ' The J22, J25 and J28 groups take only suffixes 01 and 05, unlike the J20.4.x,
                ' J23.4.x and J26.4.x groups below, which take 01 through 09.
                SqlSTR = SqlSTR & ",tb1.J2205 as tb1_J2205"
                '区分Ｊ２５
                SqlSTR = SqlSTR & ",tb1.J2501 as tb1_J2501"
                SqlSTR = SqlSTR & ",tb1.J2505 as tb1_J2505"
                '区分Ｊ２８
                SqlSTR = SqlSTR & ",tb1.J2801 as tb1_J2801"
                SqlSTR = SqlSTR & ",tb1.J2805 as tb1_J2805"
                '区分Ｊ２０．４．０
                SqlSTR = SqlSTR & ",tb1.J204001 as tb1_J204001"
                SqlSTR = SqlSTR & ",tb1.J204002 as tb1_J204002"
                SqlSTR = SqlSTR & ",tb1.J204003 as tb1_J204003"
                SqlSTR = SqlSTR & ",tb1.J204004 as tb1_J204004"
                SqlSTR = SqlSTR & ",tb1.J204005 as tb1_J204005"
                SqlSTR = SqlSTR & ",tb1.J204006 as tb1_J204006"
                SqlSTR = SqlSTR & ",tb1.J204007 as tb1_J204007"
                SqlSTR = SqlSTR & ",tb1.J204008 as tb1_J204008"
                SqlSTR = SqlSTR & ",tb1.J204009 as tb1_J204009"
                '区分Ｊ２０．４．１
                SqlSTR = SqlSTR & ",tb1.J204101 as tb1_J204101"
                SqlSTR = SqlSTR & ",tb1.J204102 as tb1_J204102"
                SqlSTR = SqlSTR & ",tb1.J204103 as tb1_J204103"
                SqlSTR = SqlSTR & ",tb1.J204104 as tb1_J204104"
                SqlSTR = SqlSTR & ",tb1.J204105 as tb1_J204105"
                SqlSTR = SqlSTR & ",tb1.J204106 as tb1_J204106"
                SqlSTR = SqlSTR & ",tb1.J204107 as tb1_J204107"
                SqlSTR = SqlSTR & ",tb1.J204108 as tb1_J204108"
                SqlSTR = SqlSTR & ",tb1.J204109 as tb1_J204109"
                '区分Ｊ２０．４．４
                SqlSTR = SqlSTR & ",tb1.J204401 as tb1_J204401"
                SqlSTR = SqlSTR & ",tb1.J204402 as tb1_J204402"
                SqlSTR = SqlSTR & ",tb1.J204403 as tb1_J204403"
                SqlSTR = SqlSTR & ",tb1.J204404 as tb1_J204404"
                SqlSTR = SqlSTR & ",tb1.J204405 as tb1_J204405"
                SqlSTR = SqlSTR & ",tb1.J204406 as tb1_J204406"
                SqlSTR = SqlSTR & ",tb1.J204407 as tb1_J204407"
                SqlSTR = SqlSTR & ",tb1.J204408 as tb1_J204408"
                SqlSTR = SqlSTR & ",tb1.J204409 as tb1_J204409"
                '区分Ｊ２０．４．５
                SqlSTR = SqlSTR & ",tb1.J204501 as tb1_J204501"
                SqlSTR = SqlSTR & ",tb1.J204502 as tb1_J204502"
                SqlSTR = SqlSTR & ",tb1.J204503 as tb1_J204503"
                SqlSTR = SqlSTR & ",tb1.J204504 as tb1_J204504"
                SqlSTR = SqlSTR & ",tb1.J204505 as tb1_J204505"
                SqlSTR = SqlSTR & ",tb1.J204506 as tb1_J204506"
                SqlSTR = SqlSTR & ",tb1.J204507 as tb1_J204507"
                SqlSTR = SqlSTR & ",tb1.J204508 as tb1_J204508"
                SqlSTR = SqlSTR & ",tb1.J204509 as tb1_J204509"
                '区分Ｊ２３．４．１
                SqlSTR = SqlSTR & ",tb1.J234101 as tb1_J234101"
                SqlSTR = SqlSTR & ",tb1.J234102 as tb1_J234102"
                SqlSTR = SqlSTR & ",tb1.J234103 as tb1_J234103"
                SqlSTR = SqlSTR & ",tb1.J234104 as tb1_J234104"
                SqlSTR = SqlSTR & ",tb1.J234105 as tb1_J234105"
                SqlSTR = SqlSTR & ",tb1.J234106 as tb1_J234106"
                SqlSTR = SqlSTR & ",tb1.J234107 as tb1_J234107"
                SqlSTR = SqlSTR & ",tb1.J234108 as tb1_J234108"
                SqlSTR = SqlSTR & ",tb1.J234109 as tb1_J234109"
                '区分Ｊ２３．４．５
                SqlSTR = SqlSTR & ",tb1.J234501 as tb1_J234501"
                SqlSTR = SqlSTR & ",tb1.J234502 as tb1_J234502"
                SqlSTR = SqlSTR & ",tb1.J234503 as tb1_J234503"
                SqlSTR = SqlSTR & ",tb1.J234504 as tb1_J234504"
                SqlSTR = SqlSTR & ",tb1.J234505 as tb1_J234505"
                SqlSTR = SqlSTR & ",tb1.J234506 as tb1_J234506"
                SqlSTR = SqlSTR & ",tb1.J234507 as tb1_J234507"
                SqlSTR = SqlSTR & ",tb1.J234508 as tb1_J234508"
                SqlSTR = SqlSTR & ",tb1.J234509 as tb1_J234509"
                '区分Ｊ２６．４．１
                SqlSTR = SqlSTR & ",tb1.J264101 as tb1_J264101"
                SqlSTR = SqlSTR & ",tb1.J264102 as tb1_J264102"
                SqlSTR = SqlSTR & ",tb1.J264103 as tb1_J264103"
                SqlSTR = SqlSTR & ",tb1.J264104 as tb1_J264104"
                SqlSTR = SqlSTR & ",tb1.J264105 as tb1_J264105"
                SqlSTR = SqlSTR & ",tb1.J264106 as tb1_J264106"
                SqlSTR = SqlSTR & ",tb1.J264107 as tb1_J264107"
                SqlSTR = SqlSTR & ",tb1.J264108 as tb1_J264108"
                SqlSTR = SqlSTR & ",tb1.J264109 as tb1_J264109"
                '区分Ｊ２６．４．５
                SqlSTR = SqlSTR & ",tb1.J264501 as tb1_J264501"
                SqlSTR = SqlSTR & ",tb1.J264502 as tb1_J264502"
                SqlSTR = SqlSTR & ",tb1.J264503 as tb1_J264503"
                SqlSTR = SqlSTR & ",tb1.J264504 as tb1_J264504"
                SqlSTR = SqlSTR & ",tb1.J264505 as tb1_J264505"
                SqlSTR = SqlSTR & ",tb1.J264506 as tb1_J264506"
                SqlSTR = SqlSTR & ",tb1.J264507 as tb1_J264507"
                SqlSTR = SqlSTR & ",tb1.J264508 as tb1_J264508"
                SqlSTR = SqlSTR & ",tb1.J264509 as tb1_J264509"
                ' Scalar subquery for the name; if 保険者マスタ held more than one row for a TCD/HCD
                ' pair, the database would reject the query.
                SqlSTR = SqlSTR & ",(select HNM from 保険者マスタ where " & _
                                          " TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"
                ' Each WarekiN column is a constant string: the result of cm.GetWarekiR with its
                ' spaces removed, quoted into the SELECT list; the same value appears on every
                ' row.
                SqlSTR = SqlSTR & ",'" & cm.GetWarekiR(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
                ' Wareki1 to Wareki5 use gﾈﾝﾄﾞ plus 1 to 5 years and Wareki01 to Wareki05 use
                ' minus 1 to 5 years; for gﾈﾝﾄﾞ = 2020-04-01, Wareki3 comes from 2023-04-01 and
                ' Wareki02 from 2018-04-01.
                SqlSTR = SqlSTR & ",'" & cm.GetWarekiR(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
                SqlSTR = SqlSTR & ",'" & cm.GetWarekiR(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
                SqlSTR = SqlSTR & ",'" & cm.GetWarekiR(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
                SqlSTR = SqlSTR & ",'" & cm.GetWarekiR(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
                SqlSTR = SqlSTR & ",'" & cm.GetWarekiR(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
                SqlSTR = SqlSTR & ",'" & cm.GetWarekiR(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
                SqlSTR = SqlSTR & ",'" & cm.GetWarekiR(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
                SqlSTR = SqlSTR & ",'" & cm.GetWarekiR(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
                SqlSTR = SqlSTR & ",'" & cm.GetWarekiR(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
                SqlSTR = SqlSTR & ",'" & cm.GetWarekiR(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
                SqlSTR = SqlSTR & ", hm1.TNM as hm1_TNM"
                SqlSTR = SqlSTR & ", hm1.HNM as hm1_HNM"
                SqlSTR = SqlSTR & ", tm1.TNM as tm1_TNM"
                ' Prefers oldhcd when it is positive, otherwise hcd, as three-digit zero-padded
                ' text; oldhcd 0 with hcd 45 gives "045", and oldhcd 7 gives "007".
                SqlSTR = SqlSTR & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

                SqlSTR = SqlSTR & ", jm1.印刷F as jm1_印刷F"
                SqlSTR = SqlSTR & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
                ' The time is returned as HH24:MI:SS text rather than a time value.
                SqlSTR = SqlSTR & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
                SqlSTR = SqlSTR & ", gm1.GENGO as gm1_GENGO"
                SqlSTR = SqlSTR & ", gm1.SDATE as gm1_SDATE"
                SqlSTR = SqlSTR & ", gm2.GENGO as gm2_GENGO"
                SqlSTR = SqlSTR & ", gm2.SDATE as gm2_SDATE"
                SqlSTR = SqlSTR & ", gm3.GENGO as gm3_GENGO"
                SqlSTR = SqlSTR & ", gm3.SDATE as gm3_SDATE"
                ' Three months back from gﾈﾝｹﾞﾂ when gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 0, 999 or 1 to 299, otherwise
                ' two; with gﾈﾝｹﾞﾂ = 2021-06-01, number 150 gives 2021-03-01 and number 300 gives
                ' 2021-04-01. IIf evaluates both DateAdd calls and returns Object, which is
                ' converted back to Date.
                Dim stuki As Date = IIf(((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999), DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
                ' Concatenating a Date uses VB's default date-to-string conversion, so the text of
                ' stuki follows the current culture's date format.
                SqlSTR = SqlSTR & ",'" & stuki & "' as stuki"
                SqlSTR = SqlSTR & " from JISY07011 as tb1"
                SqlSTR = SqlSTR & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
                SqlSTR = SqlSTR & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
                ' Grouping on every selected column removes exact duplicate 状況F rows, but rows
                ' that differ in 印刷F, ﾁｪｯｸ日付 or ﾁｪｯｸ時間 each still join and repeat the tb1 row;
                ' only DIV 'J' rows match.
                SqlSTR = SqlSTR & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
                ' Picks the GENGO row whose SDATE to EDATE range covers gﾈﾝﾄﾞ, comparing yyyyMMdd
                ' strings; if no range covers it, the gm1 columns are null.
                SqlSTR = SqlSTR & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
                ' Same range lookup for gﾈﾝｹﾞﾂ (gm2), and the next line does it for stuki (gm3).
                SqlSTR = SqlSTR & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
                SqlSTR = SqlSTR & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
                ' When gikbn1 is 0, only the single HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches; when it is
                ' 1, every HCD whose 保険者マスタ SEL is 1 matches; any other gikbn1 matches nothing.
                ' The HCD 300 to 887 bound applies in both cases, so with gikbn1 = 0 a
                ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ outside that range returns no rows. NENDO is compared to gﾈﾝﾄﾞ's
                ' default string form.
                SqlSTR = SqlSTR & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  " & " and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  " & " and   ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  " & " and    " & gikbn1.ToString() & " = 0)" & " or ( " & "(select SEL from 保険者マスタ where " & " TCD = tb1.TCD  " & " and   HCD = tb1.HCD) " & " = 1" & "   and    " & gikbn1.ToString() & "= 1))  " & " and   tb1.HCD between 300 and 887  " & " and    tb1.DIV = 10"
                ' Rows come back in ascending HCD order.
                SqlSTR = SqlSTR & " ORDER BY tb1.hcd "
                SqlSTR = SqlSTR & ";"
        Try
            ' Any exception raised while PrintExec runs is caught below; a normal False return
            ' just leaves names False.
            If PrintExec("J060113Z印", SqlSTR) = True Then
                names = True
            End If
        Catch ex As Exception
            ' Prefixes the report key directly onto the message, with no separator, and keeps the
            ' original exception as InnerException.
            Throw New Exception("J060113Z印" & ex.Message, ex)
        End Try
        Return names
    End Function

End Class
