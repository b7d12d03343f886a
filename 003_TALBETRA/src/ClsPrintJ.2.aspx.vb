' Builds the SQL for two insurer report outputs and hands each query, with a report name, to
' PrintExec. The two functions share a pattern: they add columns from JISY07011, era strings
' computed in VB, master-table names and GENGO era rows, then apply the same year, prefecture and
' insurer filter. They differ in the DIV filtered on and in whether JISY07012 is joined in.
' Page-level values gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gikbn1, and the helper cm,
' must be set before either function runs, because every filter and computed column reads them.
Imports System.Web.UI

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Queries JISY07011 rows with DIV 02 and prints them as J06011Z印. It returns True only when
    ''' PrintExec returns True. An exception from PrintExec is rethrown with the report name in
    ''' front of its message.
    ''' </summary>
    Function J06011Z印_Print() As Boolean
        Dim result As Boolean = False
        Dim SQLcm As String = ""
        '''J0601*
        SQLcm = "select "
        ' The tb1_ and other aliases become the column names in the result, so renaming any of
        ' them changes what the report receives.
        SQLcm += " tb1.NENDO as tb1_NENDO"
        SQLcm += ",tb1.TCD as tb1_TCD"
        SQLcm += ",tb1.HCD as tb1_HCD"
        SQLcm += ",tb1.J2201 as tb1_J2201"
        SQLcm += ",tb1.J2205 as tb1_J2205"
        SQLcm += ",tb1.J204001 as tb1_J204001"
        SQLcm += ",tb1.J204002 as tb1_J204002"
        SQLcm += ",tb1.J204003 as tb1_J204003"
        SQLcm += ",tb1.J204004 as tb1_J204004"
        SQLcm += ",tb1.J204005 as tb1_J204005"
        SQLcm += ",tb1.J204006 as tb1_J204006"
        SQLcm += ",tb1.J204007 as tb1_J204007"
        SQLcm += ",tb1.J204008 as tb1_J204008"
        SQLcm += ",tb1.J204009 as tb1_J204009"
        SQLcm += ",tb1.J204101 as tb1_J204101"
        SQLcm += ",tb1.J204102 as tb1_J204102"
        SQLcm += ",tb1.J204103 as tb1_J204103"
        SQLcm += ",tb1.J204104 as tb1_J204104"
        SQLcm += ",tb1.J204105 as tb1_J204105"
        SQLcm += ",tb1.J204106 as tb1_J204106"
        SQLcm += ",tb1.J204107 as tb1_J204107"
        SQLcm += ",tb1.J204108 as tb1_J204108"
        SQLcm += ",tb1.J204109 as tb1_J204109"
        SQLcm += ",tb1.J204401 as tb1_J204401"
        SQLcm += ",tb1.J204402 as tb1_J204402"
        SQLcm += ",tb1.J204403 as tb1_J204403"
        SQLcm += ",tb1.J204404 as tb1_J204404"
        SQLcm += ",tb1.J204405 as tb1_J204405"
        SQLcm += ",tb1.J204406 as tb1_J204406"
        SQLcm += ",tb1.J204407 as tb1_J204407"
        SQLcm += ",tb1.J204408 as tb1_J204408"
        SQLcm += ",tb1.J204409 as tb1_J204409"
        SQLcm += ",tb1.J204501 as tb1_J204501"
        SQLcm += ",tb1.J204502 as tb1_J204502"
        SQLcm += ",tb1.J204503 as tb1_J204503"
        SQLcm += ",tb1.J204504 as tb1_J204504"
        SQLcm += ",tb1.J204505 as tb1_J204505"
        SQLcm += ",tb1.J204506 as tb1_J204506"
        SQLcm += ",tb1.J204507 as tb1_J204507"
        SQLcm += ",tb1.J204508 as tb1_J204508"
        SQLcm += ",tb1.J204509 as tb1_J204509"
        ' Correlated lookup that yields NULL when no master row matches. It gives the same value
        ' as hm1_HNM, because it uses the same table and keys as the hm1 join.
        SQLcm += ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"

        ' Each era string is computed once in VB and embedded as a quoted constant, so every row
        ' carries the same value. Wareki1 to Wareki5 are one to five years after gﾈﾝﾄﾞ, and
        ' Wareki01 to Wareki05 are one to five years before. Spaces are removed before embedding.
        SQLcm += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        SQLcm += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        SQLcm += ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        SQLcm += ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        SQLcm += ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        SQLcm += ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        SQLcm += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        SQLcm += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        SQLcm += ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        SQLcm += ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        SQLcm += ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        SQLcm += ", hm1.TNM as hm1_TNM"
        SQLcm += ", hm1.HNM as hm1_HNM"
        SQLcm += ", tm1.TNM as tm1_TNM"

        ' Prefers oldhcd when it is positive and otherwise uses hcd, zero-padded to three digits;
        ' FM stops to_char from adding a leading space. For example, oldhcd 0 with hcd 45 gives
        ' '045', and oldhcd 12 gives '012'. A NULL oldhcd makes the test unknown, so hcd is used.
        SQLcm += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        SQLcm += ", jm1.印刷F as jm1_印刷F"
        SQLcm += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is sent as a 24-hour HH:MI:SS string rather than as a time value.
        SQLcm += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' The gm1, gm2 and gm3 era rows match gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and stuki respectively; see the GENGO
        ' joins below.
        SQLcm += ", gm1.GENGO as gm1_GENGO"

        SQLcm += ", gm1.SDATE as gm1_SDATE"

        SQLcm += ", gm2.GENGO as gm2_GENGO"

        SQLcm += ", gm2.SDATE as gm2_SDATE"

        SQLcm += ", gm3.GENGO as gm3_GENGO"

        SQLcm += ", gm3.SDATE as gm3_SDATE"

        Dim stuki As Date

        ' VB's And binds tighter than Or, so the test reads as (1 to 299) or 0 or 999. Those
        ' numbers move three months back from gﾈﾝｹﾞﾂ, and any other number moves two months back.
        ' For example, if gﾈﾝｹﾞﾂ is in the sixth month, 150 gives the third month and 300 gives
        ' the fourth. IIf evaluates both DateAdd calls and returns Object, which is converted to
        ' Date here. DateAdd clamps a month-end day, so the 31st becomes the 30th in a 30-day
        ' month.
        stuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' Embedded through VB's default Date-to-string conversion, which follows the current
        ' culture, while the GENGO joins below use yyyyMMdd.
        SQLcm += ",'" & stuki & "' as stuki"

        ' Every other table is left-joined, so a JISY07011 row still appears when a master or
        ' status row is missing, with those columns NULL.
        SQLcm += " from JISY07011 as tb1"
        SQLcm += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        SQLcm += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The GROUP BY over every selected column removes duplicate status rows. DIV='J' sits in
        ' the ON clause, so a missing status keeps the row with NULL jm1 columns. A key with
        ' several distinct status combinations repeats the tb1 row once per combination.
        SQLcm += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        SQLcm += " left join GENGO as gm1 "
        ' yyyyMMdd strings sort in date order, so this range test finds the era containing gﾈﾝﾄﾞ.
        ' No covering era gives NULL gm1 columns, and overlapping eras multiply rows.
        SQLcm += "on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        SQLcm += " left join GENGO as gm2 "
        SQLcm += "on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        SQLcm += " left join GENGO as gm3 "
        ' Same range test for stuki, which differs from gﾈﾝｹﾞﾂ by two or three months and can fall
        ' in an earlier era.
        SQLcm += "on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' gﾈﾝﾄﾞ is compared through its default string form inside quotes, unlike the yyyyMMdd
        ' form used above.
        SQLcm += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        SQLcm += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' With gikbn1 0, only the row for gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches. With gikbn1 1, every insurer whose
        ' master SEL is 1 matches, whatever gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is. Any other gikbn1 value makes both
        ' branches false, so no rows come back.
        SQLcm += " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " "
        SQLcm += " and   " & gikbn1.ToString & " = 0)"
        SQLcm += " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 "
        SQLcm += " and   " & gikbn1.ToString & "= 1))"
        ' Inclusive range 300 to 887. With gikbn1 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ outside it, for example 150,
        ' the query returns nothing, even though 150 selected the three-month stuki above.
        SQLcm += " and  tb1.HCD between 300 and 887 "
        ' The numeric literal 02 equals 2; this is the only filter that separates this report's
        ' rows from the DIV 00 rows used by J06011印_Print.
        SQLcm += " and  tb1.DIV = 02"

        ' Rows come back in insurer-number order, so the printed output follows HCD.
        SQLcm += " order by tb1.hcd"

        SQLcm += ";"

        Try
            ' PrintExec receives the report name and the finished SQL; any result other than True
            ' leaves result False.
            If PrintExec("J06011Z印", SQLcm) = True Then
                result = True
            End If
        Catch ex As Exception
            ' The report name is joined directly to the original message with no separator, and
            ' the original exception is kept as the inner exception.
            Throw New Exception("J06011Z印" & ex.Message, ex)
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Follows the same query pattern as J06011Z印_Print but filters on DIV 00 and inner-joins
    ''' JISY07012, adding its J3, J4 and J5 columns. Rows that lack a JISY07012 match are therefore
    ''' not printed. Returns True only when PrintExec returns True.
    ''' </summary>
    Function J06011印_Print() As Boolean
        Dim result As Boolean = False
        Dim SQLcm As String = ""
        '''J0601*
        SQLcm = "select "
        ' The J1 and J10 columns exist only in this query; the Z report selects just the J2 subset
        ' of tb1.
        SQLcm += " tb1.J1021 as tb1_J1021"
        SQLcm += ",tb1.J1031 as tb1_J1031"
        SQLcm += ",tb1.J1201 as tb1_J1201"
        SQLcm += ",tb1.J1205 as tb1_J1205"
        SQLcm += ",tb1.J1211 as tb1_J1211"
        SQLcm += ",tb1.J1215 as tb1_J1215"
        SQLcm += ",tb1.NENDO as tb1_NENDO"
        SQLcm += ",tb1.TCD as tb1_TCD"
        SQLcm += ",tb1.HCD as tb1_HCD"
        SQLcm += ",tb1.J2021 as tb1_J2021"
        SQLcm += ",tb1.J2031 as tb1_J2031"
        SQLcm += ",tb1.J2201 as tb1_J2201"
        SQLcm += ",tb1.J2205 as tb1_J2205"
        SQLcm += ",tb1.J2211 as tb1_J2211"
        SQLcm += ",tb1.J2215 as tb1_J2215"
        SQLcm += ",tb1.J104001 as tb1_J104001"
        SQLcm += ",tb1.J104002 as tb1_J104002"
        SQLcm += ",tb1.J104003 as tb1_J104003"
        SQLcm += ",tb1.J104004 as tb1_J104004"
        SQLcm += ",tb1.J104005 as tb1_J104005"
        SQLcm += ",tb1.J104006 as tb1_J104006"
        SQLcm += ",tb1.J104007 as tb1_J104007"
        SQLcm += ",tb1.J104008 as tb1_J104008"
        SQLcm += ",tb1.J104009 as tb1_J104009"
        SQLcm += ",tb1.J104101 as tb1_J104101"
        SQLcm += ",tb1.J104102 as tb1_J104102"
        SQLcm += ",tb1.J104103 as tb1_J104103"
        SQLcm += ",tb1.J104104 as tb1_J104104"
        SQLcm += ",tb1.J104105 as tb1_J104105"
        SQLcm += ",tb1.J104106 as tb1_J104106"
        SQLcm += ",tb1.J104107 as tb1_J104107"
        SQLcm += ",tb1.J104108 as tb1_J104108"
        SQLcm += ",tb1.J104109 as tb1_J104109"
        SQLcm += ",tb1.J104401 as tb1_J104401"
        SQLcm += ",tb1.J104402 as tb1_J104402"
        SQLcm += ",tb1.J104403 as tb1_J104403"
        SQLcm += ",tb1.J104404 as tb1_J104404"
        SQLcm += ",tb1.J104405 as tb1_J104405"
        SQLcm += ",tb1.J104406 as tb1_J104406"
        SQLcm += ",tb1.J104407 as tb1_J104407"
        SQLcm += ",tb1.J104408 as tb1_J104408"
        SQLcm += ",tb1.J104409 as tb1_J104409"
        SQLcm += ",tb1.J104501 as tb1_J104501"
        SQLcm += ",tb1.J104502 as tb1_J104502"
        SQLcm += ",tb1.J104503 as tb1_J104503"
        SQLcm += ",tb1.J104504 as tb1_J104504"
        SQLcm += ",tb1.J104505 as tb1_J104505"
        SQLcm += ",tb1.J104506 as tb1_J104506"
        SQLcm += ",tb1.J104507 as tb1_J104507"
        SQLcm += ",tb1.J104508 as tb1_J104508"
        SQLcm += ",tb1.J104509 as tb1_J104509"

        SQLcm += ",tb1.J204001 as tb1_J204001"
        SQLcm += ",tb1.J204002 as tb1_J204002"
        SQLcm += ",tb1.J204003 as tb1_J204003"
        SQLcm += ",tb1.J204004 as tb1_J204004"
        SQLcm += ",tb1.J204005 as tb1_J204005"
        SQLcm += ",tb1.J204006 as tb1_J204006"
        SQLcm += ",tb1.J204007 as tb1_J204007"
        SQLcm += ",tb1.J204008 as tb1_J204008"
        SQLcm += ",tb1.J204009 as tb1_J204009"
        SQLcm += ",tb1.J204101 as tb1_J204101"
        SQLcm += ",tb1.J204102 as tb1_J204102"
        SQLcm += ",tb1.J204103 as tb1_J204103"
        SQLcm += ",tb1.J204104 as tb1_J204104"
        SQLcm += ",tb1.J204105 as tb1_J204105"
        SQLcm += ",tb1.J204106 as tb1_J204106"
        SQLcm += ",tb1.J204107 as tb1_J204107"
        SQLcm += ",tb1.J204108 as tb1_J204108"
        SQLcm += ",tb1.J204109 as tb1_J204109"
        SQLcm += ",tb1.J204401 as tb1_J204401"
        SQLcm += ",tb1.J204402 as tb1_J204402"
        SQLcm += ",tb1.J204403 as tb1_J204403"
        SQLcm += ",tb1.J204404 as tb1_J204404"
        SQLcm += ",tb1.J204405 as tb1_J204405"
        SQLcm += ",tb1.J204406 as tb1_J204406"
        SQLcm += ",tb1.J204407 as tb1_J204407"
        SQLcm += ",tb1.J204408 as tb1_J204408"
        SQLcm += ",tb1.J204409 as tb1_J204409"
        SQLcm += ",tb1.J204501 as tb1_J204501"
        SQLcm += ",tb1.J204502 as tb1_J204502"
        SQLcm += ",tb1.J204503 as tb1_J204503"
        SQLcm += ",tb1.J204504 as tb1_J204504"
        SQLcm += ",tb1.J204505 as tb1_J204505"
        SQLcm += ",tb1.J204506 as tb1_J204506"
        SQLcm += ",tb1.J204507 as tb1_J204507"
        SQLcm += ",tb1.J204508 as tb1_J204508"
        SQLcm += ",tb1.J204509 as tb1_J204509"
        ' The tb2 J304 and J404 groups run from 01 to 07 within each block, whereas the tb1 groups
        ' above run from 01 to 09.
        SQLcm += ",tb2.J3021 as tb2_J3021"
        SQLcm += ",tb2.J3031 as tb2_J3031"
        SQLcm += ",tb2.J3201 as tb2_J3201"
        SQLcm += ",tb2.J3205 as tb2_J3205"
        SQLcm += ",tb2.J3211 as tb2_J3211"
        SQLcm += ",tb2.J3215 as tb2_J3215"
        SQLcm += ",tb2.J4021 as tb2_J4021"
        SQLcm += ",tb2.J4031 as tb2_J4031"
        SQLcm += ",tb2.J4201 as tb2_J4201"
        SQLcm += ",tb2.J4205 as tb2_J4205"
        SQLcm += ",tb2.J4211 as tb2_J4211"
        SQLcm += ",tb2.J4215 as tb2_J4215"
        SQLcm += ",tb2.J5211 as tb2_J5211"
        SQLcm += ",tb2.J5215 as tb2_J5215"
        SQLcm += ",tb2.J1191 as tb2_J1191"
        SQLcm += ",tb2.J2191 as tb2_J2191"
        SQLcm += ",tb2.J3191 as tb2_J3191"
        SQLcm += ",tb2.J4191 as tb2_J4191"
        SQLcm += ",tb2.J5191 as tb2_J5191"
        SQLcm += ",tb2.J304001 as tb2_J304001"
        SQLcm += ",tb2.J304002 as tb2_J304002"
        SQLcm += ",tb2.J304003 as tb2_J304003"
        SQLcm += ",tb2.J304004 as tb2_J304004"
        SQLcm += ",tb2.J304005 as tb2_J304005"
        SQLcm += ",tb2.J304006 as tb2_J304006"
        SQLcm += ",tb2.J304007 as tb2_J304007"
        SQLcm += ",tb2.J304101 as tb2_J304101"
        SQLcm += ",tb2.J304102 as tb2_J304102"
        SQLcm += ",tb2.J304103 as tb2_J304103"
        SQLcm += ",tb2.J304104 as tb2_J304104"
        SQLcm += ",tb2.J304105 as tb2_J304105"
        SQLcm += ",tb2.J304106 as tb2_J304106"
        SQLcm += ",tb2.J304107 as tb2_J304107"
        SQLcm += ",tb2.J304401 as tb2_J304401"
        SQLcm += ",tb2.J304402 as tb2_J304402"
        SQLcm += ",tb2.J304403 as tb2_J304403"
        SQLcm += ",tb2.J304404 as tb2_J304404"
        SQLcm += ",tb2.J304405 as tb2_J304405"
        SQLcm += ",tb2.J304406 as tb2_J304406"
        SQLcm += ",tb2.J304407 as tb2_J304407"
        SQLcm += ",tb2.J304501 as tb2_J304501"
        SQLcm += ",tb2.J304502 as tb2_J304502"
        SQLcm += ",tb2.J304503 as tb2_J304503"
        SQLcm += ",tb2.J304504 as tb2_J304504"
        SQLcm += ",tb2.J304505 as tb2_J304505"
        SQLcm += ",tb2.J304506 as tb2_J304506"
        SQLcm += ",tb2.J304507 as tb2_J304507"
        SQLcm += ",tb2.J404001 as tb2_J404001"
        SQLcm += ",tb2.J404002 as tb2_J404002"
        SQLcm += ",tb2.J404003 as tb2_J404003"
        SQLcm += ",tb2.J404004 as tb2_J404004"
        SQLcm += ",tb2.J404005 as tb2_J404005"
        SQLcm += ",tb2.J404006 as tb2_J404006"
        SQLcm += ",tb2.J404007 as tb2_J404007"
        SQLcm += ",tb2.J404101 as tb2_J404101"
        SQLcm += ",tb2.J404102 as tb2_J404102"
        SQLcm += ",tb2.J404103 as tb2_J404103"
        SQLcm += ",tb2.J404104 as tb2_J404104"
        SQLcm += ",tb2.J404105 as tb2_J404105"
        SQLcm += ",tb2.J404106 as tb2_J404106"
        SQLcm += ",tb2.J404107 as tb2_J404107"
        SQLcm += ",tb2.J404401 as tb2_J404401"
        SQLcm += ",tb2.J404402 as tb2_J404402"
        SQLcm += ",tb2.J404403 as tb2_J404403"
        SQLcm += ",tb2.J404404 as tb2_J404404"
        SQLcm += ",tb2.J404405 as tb2_J404405"
        SQLcm += ",tb2.J404406 as tb2_J404406"
        SQLcm += ",tb2.J404407 as tb2_J404407"
        SQLcm += ",tb2.J404501 as tb2_J404501"
        SQLcm += ",tb2.J404502 as tb2_J404502"
        SQLcm += ",tb2.J404503 as tb2_J404503"
        SQLcm += ",tb2.J404504 as tb2_J404504"
        SQLcm += ",tb2.J404505 as tb2_J404505"
        SQLcm += ",tb2.J404506 as tb2_J404506"
        SQLcm += ",tb2.J404507 as tb2_J404507"
        ' Correlated lookup with the same keys as the hm1 join, so it matches hm1_HNM.
        SQLcm += ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"

        ' Era labels for gﾈﾝﾄﾞ and up to five years either side, computed in VB and identical on
        ' every row.
        SQLcm += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        SQLcm += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        SQLcm += ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        SQLcm += ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        SQLcm += ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        SQLcm += ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        SQLcm += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        SQLcm += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        SQLcm += ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        SQLcm += ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        SQLcm += ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        SQLcm += ", hm1.TNM as hm1_TNM"
        SQLcm += ", hm1.HNM as hm1_HNM"
        SQLcm += ", tm1.TNM as tm1_TNM"

        ' Same three-digit code rule as the Z report: a positive oldhcd wins, otherwise hcd is
        ' used.
        SQLcm += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        SQLcm += ", jm1.印刷F as jm1_印刷F"
        SQLcm += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        SQLcm += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        SQLcm += ", gm1.GENGO as gm1_GENGO"

        SQLcm += ", gm1.SDATE as gm1_SDATE"

        SQLcm += ", gm2.GENGO as gm2_GENGO"

        SQLcm += ", gm2.SDATE as gm2_SDATE"

        SQLcm += ", gm3.GENGO as gm3_GENGO"

        SQLcm += ", gm3.SDATE as gm3_SDATE"

        Dim stuki As Date

        ' Same rule as the Z report: 1 to 299, 0 and 999 go back three months from gﾈﾝｹﾞﾂ, and all
        ' other numbers go back two.
        stuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        SQLcm += ",'" & stuki & "' as stuki"

        SQLcm += " from JISY07011 as tb1"
        ' The join matches on all four keys, including DIV, so tb2 rows must carry the same DIV 00
        ' as tb1 to appear.
        SQLcm += " inner join JISY07012 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.DIV =  tb2.DIV"
        SQLcm += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        SQLcm += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Status rows are made distinct and restricted to DIV 'J' in the ON clause, so tb1 rows
        ' survive when no status exists.
        SQLcm += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        SQLcm += " left join GENGO as gm1 "
        SQLcm += "on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"

        SQLcm += " left join GENGO as gm2 "
        SQLcm += "on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"

        SQLcm += " left join GENGO as gm3 "
        ' Era row for stuki, found by yyyyMMdd string range comparison like gm1 and gm2.
        SQLcm += "on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' Same year, prefecture and insurer filter as the Z report, so both reports select the
        ' same insurers for a given gikbn1.
        SQLcm += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        SQLcm += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        SQLcm += " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " "
        SQLcm += " and   " & gikbn1.ToString & " = 0)"
        SQLcm += " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 "
        SQLcm += " and   " & gikbn1.ToString & "= 1))"
        SQLcm += " and  tb1.HCD between 300 and 887 "
        ' 00 equals 0, which separates these rows from the DIV 02 rows printed by J06011Z印_Print.
        SQLcm += " and  tb1.DIV = 00"

        SQLcm += " order by tb1.hcd"

        SQLcm += ";"

        Try
            ' The report name passed here tells PrintExec which output to produce from this result
            ' set.
            If PrintExec("J06011印", SQLcm) = True Then
                result = True
            End If
        Catch ex As Exception
            ' The report name is prefixed to the original message without a separator, and the
            ' cause is kept as the inner exception.
            Throw New Exception("J06011印" & ex.Message, ex)
        End Try
        Return result
    End Function
End Class
