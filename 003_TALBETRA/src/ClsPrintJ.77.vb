' Builds and runs two print queries for this page class. Each function concatenates one SQL SELECT
' from the shared values gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gikbn1, then passes the
' finished text and a report name to PrintExec. J06021Z印_Print reads JISY07021 alone with DIV 02.
' J06021印_Print inner-joins JISY07022 and uses DIV 00, but it shares the same joins, era labels
' and insurer filter. Both return False unless PrintExec reports success, and both rethrow any
' exception with the report name in front. Option Strict Off lets the Object from IIf go straight
' into a Date and lets Dates be concatenated into the SQL by default conversion.
Option Strict Off

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns True only when PrintExec succeeds for report J06021Z印. The query yields one row per
    ''' matching JISY07021 row, repeated for any duplicate matches in the left joins.
    ''' </summary>
    Public Function J06021Z印_Print() As Boolean
        ' Starts as False, so a False result from PrintExec leaves the function returning False
        ' without an explicit Return.
        J06021Z印_Print = False
        Dim pSQL As String = ""

        '//地域別高額2号　現行（本則）

        pSQL = "select "
        ' Each column gets a tbN_ alias, so result column names show their source table; renaming
        ' an alias changes the column name handed to PrintExec.
        pSQL += " tb1.NENDO as tb1_NENDO"
        pSQL += ",tb1.TCD as tb1_TCD"
        pSQL += ",tb1.HCD as tb1_HCD"
        pSQL += ",tb1.J2201 as tb1_J2201"
        pSQL += ",tb1.J2205 as tb1_J2205"

        ' Four blocks of nine columns (J20400x, J20410x, J20440x, J20450x, suffixes 1 to 9);
        ' J06021印_Print selects the same blocks in the same order plus their J104 counterparts.
        pSQL += ",tb1.J204001 as tb1_J204001"
        pSQL += ",tb1.J204002 as tb1_J204002"
        pSQL += ",tb1.J204003 as tb1_J204003"
        pSQL += ",tb1.J204004 as tb1_J204004"
        pSQL += ",tb1.J204005 as tb1_J204005"
        pSQL += ",tb1.J204006 as tb1_J204006"
        pSQL += ",tb1.J204007 as tb1_J204007"
        pSQL += ",tb1.J204008 as tb1_J204008"
        pSQL += ",tb1.J204009 as tb1_J204009"
        pSQL += ",tb1.J204101 as tb1_J204101"
        pSQL += ",tb1.J204102 as tb1_J204102"
        pSQL += ",tb1.J204103 as tb1_J204103"
        pSQL += ",tb1.J204104 as tb1_J204104"
        pSQL += ",tb1.J204105 as tb1_J204105"
        pSQL += ",tb1.J204106 as tb1_J204106"
        pSQL += ",tb1.J204107 as tb1_J204107"
        pSQL += ",tb1.J204108 as tb1_J204108"
        pSQL += ",tb1.J204109 as tb1_J204109"

        pSQL += ",tb1.J204401 as tb1_J204401"
        pSQL += ",tb1.J204402 as tb1_J204402"
        pSQL += ",tb1.J204403 as tb1_J204403"
        pSQL += ",tb1.J204404 as tb1_J204404"
        pSQL += ",tb1.J204405 as tb1_J204405"
        pSQL += ",tb1.J204406 as tb1_J204406"
        pSQL += ",tb1.J204407 as tb1_J204407"
        pSQL += ",tb1.J204408 as tb1_J204408"
        pSQL += ",tb1.J204409 as tb1_J204409"

        pSQL += ",tb1.J204501 as tb1_J204501"
        pSQL += ",tb1.J204502 as tb1_J204502"
        pSQL += ",tb1.J204503 as tb1_J204503"
        pSQL += ",tb1.J204504 as tb1_J204504"
        pSQL += ",tb1.J204505 as tb1_J204505"
        pSQL += ",tb1.J204506 as tb1_J204506"
        pSQL += ",tb1.J204507 as tb1_J204507"
        pSQL += ",tb1.J204508 as tb1_J204508"
        pSQL += ",tb1.J204509 as tb1_J204509"

        '//保険者名称
        pSQL += ",(select HNM from 保険者マスタ where " _
             & " TCD=tb1.TCD " _
             & " and " _
             & " HCD=tb1.HCD) as HNAME"

        '//表示用年月和暦変換
        pSQL += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        ' The ten Wareki literals label one to five years after and before gﾈﾝﾄﾞ. They are
        ' computed in VB rather than SQL, so every result row carries the same strings, with
        ' spaces stripped before quoting.
        pSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        pSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        pSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        pSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        pSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"

        pSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        pSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        pSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        pSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        pSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        pSQL += ", hm1.TNM as hm1_TNM"
        pSQL += ", hm1.HNM as hm1_HNM"
        pSQL += ", tm1.TNM as tm1_TNM"
        ' Uses oldhcd when it is positive and hcd otherwise, zero-padded to three digits: oldhcd 0
        ' with hcd 5 gives 005, and oldhcd 42 gives 042. The value is null when no insurer master
        ' row matched.
        pSQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        pSQL += ", jm1.印刷F as jm1_印刷F"
        pSQL += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' Keeps only the time of day of ﾁｪｯｸ時間, in 24-hour form such as 14:05:09.
        pSQL += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' gm1, gm2 and gm3 carry the era name and start date covering gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and dte3
        ' respectively, through the GENGO joins below.
        pSQL += ", gm1.GENGO as gm1_GENGO"
        pSQL += ", gm1.SDATE as gm1_SDATE"

        pSQL += ", gm2.GENGO as gm2_GENGO"
        pSQL += ", gm2.SDATE as gm2_SDATE"

        pSQL += ", gm3.GENGO as gm3_GENGO"
        pSQL += ", gm3.SDATE as gm3_SDATE"

        Dim dte3 As Date
        ' VB's And binds tighter than Or, so the test reads (1 to 299) Or 0 Or 999. Those insurer
        ' numbers step back three months from gﾈﾝｹﾞﾂ, and any other number steps back two. With
        ' gﾈﾝｹﾞﾂ in month 6, insurer 0 or 120 gives month 3, and insurer 350 gives month 4. IIf
        ' evaluates both DateAdd calls before choosing. The branch depends on the session insurer
        ' number, not on each row's HCD.
        dte3 = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' dte3 goes in through VB's default Date-to-string conversion, not the yyyyMMdd form used
        ' in the gm3 join, so the stuki text follows the server's date format.
        pSQL += ",'" & dte3 & "' as stuki"

        ' tb1 is the only row source, and every other table is left-joined. A tb1 row therefore
        ' survives without its master, status or era rows, and those columns come back null.
        pSQL += " from JISY07021 as tb1"
        ' hm1 matches the same TCD/HCD pair as the HNAME subquery. Duplicate master rows for one
        ' pair would repeat each tb1 row here and make that scalar subquery fail.
        pSQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and " _
             & " hm1.HCD = tb1.HCD"
        pSQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The GROUP BY over every selected column acts as DISTINCT and collapses exact duplicate
        ' 状況F rows. Rows that differ in 印刷F or in check date or time still each match and repeat
        ' the tb1 row. Only status rows with DIV 'J' join.
        pSQL += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' Era ranges are compared as fixed-width yyyyMMdd strings, which sort in date order. A
        ' date outside every range leaves gm1 null, and overlapping ranges would duplicate the
        ' row.
        pSQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        pSQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        pSQL += " left join GENGO as gm3 on gm3.SDATE <= '" & dte3.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & dte3.ToString("yyyyMMdd") & "'"

        ' gikbn1 is pasted in as a literal, so its tests are constants in SQL. With 0, only the
        ' row whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is kept. With 1, every insurer in the prefecture whose
        ' master SEL is 1 is kept. Any other value keeps nothing. In all cases only HCD 300 to 887
        ' and DIV 02 pass, and NENDO is compared with gﾈﾝﾄﾞ in its default string form.
        pSQL += "  where tb1.NENDO =  " _
                & "'" & gﾈﾝﾄﾞ & "'" _
                & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                & "  and   " & gikbn1.ToString & " = 0)" _
                & " or " _
                & "( (select SEL from 保険者マスタ where " _
                & " TCD = tb1.TCD " _
                & " and " _
                & " HCD = tb1.HCD) " _
                & " = 1 " _
                & " and  " _
                & gikbn1.ToString & "= 1))" _
                & "  and  tb1.HCD between 300 and 887" _
                & "  and  tb1.DIV = 02"
        ' Sorting by HCD fixes the order in which insurer rows reach PrintExec.
        pSQL += " order by tb1.hcd"
        pSQL += ";"

        Try
            ' PrintExec gets the report identifier and the finished SQL, and only its Boolean
            ' result sets the return value.
            If PrintExec("J06021Z印", pSQL) Then
                J06021Z印_Print = True
            End If

        Catch ex As Exception
            ' The report name is joined to the message with no separator, and the caught exception
            ' is kept as InnerException.
            Throw New Exception("J06021Z印" & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Same flow as J06021Z印_Print, for report J06021印. Rows also need matching JISY07022 data and
    ''' DIV 00, and more column groups are read from both tables.
    ''' </summary>
    Function J06021印_Print() As Boolean

        J06021印_Print = False
        Dim pSQL As String = ""

        '//地域高額２号　経過措置

        pSQL = "select "

        ' Reads both the J1 and J2 series from tb1, whereas the DIV 02 query takes only J2201 and
        ' J2205 outside the J204 blocks.
        pSQL += " tb1.J1021 as tb1_J1021"
        pSQL += ",tb1.J1031 as tb1_J1031"
        pSQL += ",tb1.J1201 as tb1_J1201"
        pSQL += ",tb1.J1205 as tb1_J1205"
        pSQL += ",tb1.J1211 as tb1_J1211"
        pSQL += ",tb1.J1215 as tb1_J1215"

        pSQL += ",tb1.NENDO as tb1_NENDO"
        pSQL += ",tb1.TCD as tb1_TCD"
        pSQL += ",tb1.HCD as tb1_HCD"

        pSQL += ",tb1.J2021 as tb1_J2021"
        pSQL += ",tb1.J2031 as tb1_J2031"
        pSQL += ",tb1.J2201 as tb1_J2201"
        pSQL += ",tb1.J2205 as tb1_J2205"
        pSQL += ",tb1.J2211 as tb1_J2211"
        pSQL += ",tb1.J2215 as tb1_J2215"


        ' The J104 blocks mirror the J204 blocks below them: four groups with suffixes 1 to 9.
        pSQL += ",tb1.J104001 as tb1_J104001"
        pSQL += ",tb1.J104002 as tb1_J104002"
        pSQL += ",tb1.J104003 as tb1_J104003"
        pSQL += ",tb1.J104004 as tb1_J104004"
        pSQL += ",tb1.J104005 as tb1_J104005"
        pSQL += ",tb1.J104006 as tb1_J104006"
        pSQL += ",tb1.J104007 as tb1_J104007"
        pSQL += ",tb1.J104008 as tb1_J104008"
        pSQL += ",tb1.J104009 as tb1_J104009"

        pSQL += ",tb1.J104101 as tb1_J104101"
        pSQL += ",tb1.J104102 as tb1_J104102"
        pSQL += ",tb1.J104103 as tb1_J104103"
        pSQL += ",tb1.J104104 as tb1_J104104"
        pSQL += ",tb1.J104105 as tb1_J104105"
        pSQL += ",tb1.J104106 as tb1_J104106"
        pSQL += ",tb1.J104107 as tb1_J104107"
        pSQL += ",tb1.J104108 as tb1_J104108"
        pSQL += ",tb1.J104109 as tb1_J104109"

        pSQL += ",tb1.J104401 as tb1_J104401"
        pSQL += ",tb1.J104402 as tb1_J104402"
        pSQL += ",tb1.J104403 as tb1_J104403"
        pSQL += ",tb1.J104404 as tb1_J104404"
        pSQL += ",tb1.J104405 as tb1_J104405"
        pSQL += ",tb1.J104406 as tb1_J104406"
        pSQL += ",tb1.J104407 as tb1_J104407"
        pSQL += ",tb1.J104408 as tb1_J104408"
        pSQL += ",tb1.J104409 as tb1_J104409"

        pSQL += ",tb1.J104501 as tb1_J104501"
        pSQL += ",tb1.J104502 as tb1_J104502"
        pSQL += ",tb1.J104503 as tb1_J104503"
        pSQL += ",tb1.J104504 as tb1_J104504"
        pSQL += ",tb1.J104505 as tb1_J104505"
        pSQL += ",tb1.J104506 as tb1_J104506"
        pSQL += ",tb1.J104507 as tb1_J104507"
        pSQL += ",tb1.J104508 as tb1_J104508"
        pSQL += ",tb1.J104509 as tb1_J104509"


        pSQL += ",tb1.J204001 as tb1_J204001"
        pSQL += ",tb1.J204002 as tb1_J204002"
        pSQL += ",tb1.J204003 as tb1_J204003"
        pSQL += ",tb1.J204004 as tb1_J204004"
        pSQL += ",tb1.J204005 as tb1_J204005"
        pSQL += ",tb1.J204006 as tb1_J204006"
        pSQL += ",tb1.J204007 as tb1_J204007"
        pSQL += ",tb1.J204008 as tb1_J204008"
        pSQL += ",tb1.J204009 as tb1_J204009"

        pSQL += ",tb1.J204101 as tb1_J204101"
        pSQL += ",tb1.J204102 as tb1_J204102"
        pSQL += ",tb1.J204103 as tb1_J204103"
        pSQL += ",tb1.J204104 as tb1_J204104"
        pSQL += ",tb1.J204105 as tb1_J204105"
        pSQL += ",tb1.J204106 as tb1_J204106"
        pSQL += ",tb1.J204107 as tb1_J204107"
        pSQL += ",tb1.J204108 as tb1_J204108"
        pSQL += ",tb1.J204109 as tb1_J204109"

        pSQL += ",tb1.J204401 as tb1_J204401"
        pSQL += ",tb1.J204402 as tb1_J204402"
        pSQL += ",tb1.J204403 as tb1_J204403"
        pSQL += ",tb1.J204404 as tb1_J204404"
        pSQL += ",tb1.J204405 as tb1_J204405"
        pSQL += ",tb1.J204406 as tb1_J204406"
        pSQL += ",tb1.J204407 as tb1_J204407"
        pSQL += ",tb1.J204408 as tb1_J204408"
        pSQL += ",tb1.J204409 as tb1_J204409"

        pSQL += ",tb1.J204501 as tb1_J204501"
        pSQL += ",tb1.J204502 as tb1_J204502"
        pSQL += ",tb1.J204503 as tb1_J204503"
        pSQL += ",tb1.J204504 as tb1_J204504"
        pSQL += ",tb1.J204505 as tb1_J204505"
        pSQL += ",tb1.J204506 as tb1_J204506"
        pSQL += ",tb1.J204507 as tb1_J204507"
        pSQL += ",tb1.J204508 as tb1_J204508"
        pSQL += ",tb1.J204509 as tb1_J204509"


        ' tb2 columns exist only because of the inner join. The J304 and J404 blocks run to suffix
        ' 7, not 9 as in tb1.
        pSQL += ",tb2.J3021 as tb2_J3021"
        pSQL += ",tb2.J3031 as tb2_J3031"
        pSQL += ",tb2.J3201 as tb2_J3201"
        pSQL += ",tb2.J3205 as tb2_J3205"
        pSQL += ",tb2.J3211 as tb2_J3211"
        pSQL += ",tb2.J3215 as tb2_J3215"
        pSQL += ",tb2.J4021 as tb2_J4021"
        pSQL += ",tb2.J4031 as tb2_J4031"
        pSQL += ",tb2.J4201 as tb2_J4201"
        pSQL += ",tb2.J4205 as tb2_J4205"
        pSQL += ",tb2.J4211 as tb2_J4211"
        pSQL += ",tb2.J4215 as tb2_J4215"
        pSQL += ",tb2.J5211 as tb2_J5211"
        pSQL += ",tb2.J5215 as tb2_J5215"
        pSQL += ",tb2.J1191 as tb2_J1191"
        pSQL += ",tb2.J2191 as tb2_J2191"
        pSQL += ",tb2.J3191 as tb2_J3191"
        pSQL += ",tb2.J4191 as tb2_J4191"
        pSQL += ",tb2.J5191 as tb2_J5191"

        pSQL += ",tb2.J304001 as tb2_J304001"
        pSQL += ",tb2.J304002 as tb2_J304002"
        pSQL += ",tb2.J304003 as tb2_J304003"
        pSQL += ",tb2.J304004 as tb2_J304004"
        pSQL += ",tb2.J304005 as tb2_J304005"
        pSQL += ",tb2.J304006 as tb2_J304006"
        pSQL += ",tb2.J304007 as tb2_J304007"

        pSQL += ",tb2.J304101 as tb2_J304101"
        pSQL += ",tb2.J304102 as tb2_J304102"
        pSQL += ",tb2.J304103 as tb2_J304103"
        pSQL += ",tb2.J304104 as tb2_J304104"
        pSQL += ",tb2.J304105 as tb2_J304105"
        pSQL += ",tb2.J304106 as tb2_J304106"
        pSQL += ",tb2.J304107 as tb2_J304107"

        pSQL += ",tb2.J304401 as tb2_J304401"
        pSQL += ",tb2.J304402 as tb2_J304402"
        pSQL += ",tb2.J304403 as tb2_J304403"
        pSQL += ",tb2.J304404 as tb2_J304404"
        pSQL += ",tb2.J304405 as tb2_J304405"
        pSQL += ",tb2.J304406 as tb2_J304406"
        pSQL += ",tb2.J304407 as tb2_J304407"

        pSQL += ",tb2.J304501 as tb2_J304501"
        pSQL += ",tb2.J304502 as tb2_J304502"
        pSQL += ",tb2.J304503 as tb2_J304503"
        pSQL += ",tb2.J304504 as tb2_J304504"
        pSQL += ",tb2.J304505 as tb2_J304505"
        pSQL += ",tb2.J304506 as tb2_J304506"
        pSQL += ",tb2.J304507 as tb2_J304507"

        pSQL += ",tb2.J404001 as tb2_J404001"
        pSQL += ",tb2.J404002 as tb2_J404002"
        pSQL += ",tb2.J404003 as tb2_J404003"
        pSQL += ",tb2.J404004 as tb2_J404004"
        pSQL += ",tb2.J404005 as tb2_J404005"
        pSQL += ",tb2.J404006 as tb2_J404006"
        pSQL += ",tb2.J404007 as tb2_J404007"

        pSQL += ",tb2.J404101 as tb2_J404101"
        pSQL += ",tb2.J404102 as tb2_J404102"
        pSQL += ",tb2.J404103 as tb2_J404103"
        pSQL += ",tb2.J404104 as tb2_J404104"
        pSQL += ",tb2.J404105 as tb2_J404105"
        pSQL += ",tb2.J404106 as tb2_J404106"
        pSQL += ",tb2.J404107 as tb2_J404107"

        pSQL += ",tb2.J404401 as tb2_J404401"
        pSQL += ",tb2.J404402 as tb2_J404402"
        pSQL += ",tb2.J404403 as tb2_J404403"
        pSQL += ",tb2.J404404 as tb2_J404404"
        pSQL += ",tb2.J404405 as tb2_J404405"
        pSQL += ",tb2.J404406 as tb2_J404406"
        pSQL += ",tb2.J404407 as tb2_J404407"

        pSQL += ",tb2.J404501 as tb2_J404501"
        pSQL += ",tb2.J404502 as tb2_J404502"
        pSQL += ",tb2.J404503 as tb2_J404503"
        pSQL += ",tb2.J404504 as tb2_J404504"
        pSQL += ",tb2.J404505 as tb2_J404505"
        pSQL += ",tb2.J404506 as tb2_J404506"
        pSQL += ",tb2.J404507 as tb2_J404507"

        '//保険者名称
        pSQL += ",(select HNM from 保険者マスタ where " _
             & " TCD=tb1.TCD " _
             & " and " _
             & " HCD=tb1.HCD) as HNAME"


        '//表示用年月和暦変換
        pSQL += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        ' Same ten Wareki offsets as the other query, so report labels stay aligned between the
        ' two.
        pSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        pSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        pSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        pSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        pSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"

        pSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        pSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        pSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        pSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        pSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        pSQL += ", hm1.TNM as hm1_TNM"
        pSQL += ", hm1.HNM as hm1_HNM"
        pSQL += ", tm1.TNM as tm1_TNM"
        ' Same fallback as the other query: a positive oldhcd wins, zero-padded to three digits.
        pSQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        pSQL += ", jm1.印刷F as jm1_印刷F"
        pSQL += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        pSQL += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        pSQL += ", gm1.GENGO as gm1_GENGO"
        pSQL += ", gm1.SDATE as gm1_SDATE"
        pSQL += ", gm2.GENGO as gm2_GENGO"
        pSQL += ", gm2.SDATE as gm2_SDATE"
        pSQL += ", gm3.GENGO as gm3_GENGO"
        pSQL += ", gm3.SDATE as gm3_SDATE"

        '//地域だけは対象年月が１ヶ月遅れる
        Dim dte3 As Date
        ' Matches the dte3 choice in J06021Z印_Print. Keep the two in step, since dte3 feeds both
        ' stuki and the gm3 era join.
        dte3 = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' Default Date-to-string conversion here too, so stuki has the same format in both
        ' reports.
        pSQL += ",'" & dte3 & "' as stuki"

        pSQL += " from JISY07021 as tb1"
        ' Inner join on all four keys. A JISY07021 row with no JISY07022 row of the same NENDO,
        ' TCD, HCD and DIV is dropped, and several tb2 matches repeat it.
        pSQL += " inner join JISY07022 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.DIV =  tb2.DIV"
        pSQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and " _
             & " hm1.HCD = tb1.HCD"
        pSQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Same grouped status join as the other query; duplicates that differ only in check fields
        ' still multiply rows.
        pSQL += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        pSQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        pSQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        pSQL += " left join GENGO as gm3 on gm3.SDATE <= '" & dte3.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & dte3.ToString("yyyyMMdd") & "'"

        ' Same insurer filter as the other query except that DIV must be 00. Because the join
        ' includes DIV, the joined tb2 rows are DIV 00 as well.
        pSQL += "  where tb1.NENDO =  " _
                & "'" & gﾈﾝﾄﾞ & "'" _
                & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                & "  and   " & gikbn1.ToString & " = 0)" _
                & " or " _
                & "( (select SEL from 保険者マスタ where " _
                & " TCD = tb1.TCD " _
                & " and " _
                & " HCD = tb1.HCD) " _
                & " = 1 " _
                & " and  " _
                & gikbn1.ToString & "= 1))" _
                & "  and  tb1.HCD between 300 and 887" _
                & "  and  tb1.DIV = 00"
        ' HCD order again fixes the sequence PrintExec receives.
        pSQL += " order by tb1.hcd"
        pSQL += ";"

        Try
            ' The return value is True only if PrintExec reports success for J06021印.
            If PrintExec("J06021印", pSQL) Then
                J06021印_Print = True
            End If

        Catch ex As Exception
            ' The report name is prefixed with no separator, and the caught exception is kept as
            ' InnerException.
            Throw New Exception("J06021印" & ex.Message, ex)
        End Try
    End Function

End Class
