' Builds one SQL query for the J06005印 report, passes it with that report id to PrintExec, and
' returns whether that call reported success. The query joins JISY07001A to JISY07002A on NENDO,
' TCD and HCD. It adds insurer, prefecture, status and three GENGO lookups, and carries four era
' strings and a target month as literal columns. Row selection and those literals depend on gﾈﾝﾄﾞ,
' gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gikbn1, which must be set before the call; the method
' itself assigns none of them.
Imports System.Data.SqlClient
Imports System.Web.UI

Partial Public Class ClsPrintJ
    Inherits Page

    Public Function J06005印_Print() As Boolean                    'J06005印      後期高齢者被扶養者証（別記様式4号）
        'データー取得  
        J06005印_Print = False
        ' Holds the Boolean returned by PrintExec.
        Dim bln As Boolean = False
        Dim SQLtxt As String = ""
        ' Every column gets an alias with its source prefix (tb1_, tb2_, hm1_ and so on). This
        ' keeps columns from different tables apart in the result, e.g. hm1.TNM and tm1.TNM.
        ' Renaming an alias changes the column name in the result handed to PrintExec.
        SQLtxt = "select "
        SQLtxt += " tb1.J1021 as tb1_J1021"
        SQLtxt += ",tb1.J1031 as tb1_J1031"
        SQLtxt += ",tb1.J1201 as tb1_J1201"
        SQLtxt += ",tb1.J1205 as tb1_J1205"
        SQLtxt += ",tb1.J1211 as tb1_J1211"
        SQLtxt += ",tb1.J1215 as tb1_J1215"
        SQLtxt += ",tb1.NENDO as tb1_NENDO"
        SQLtxt += ",tb1.TCD as tb1_TCD"
        SQLtxt += ",tb1.HCD as tb1_HCD"
        SQLtxt += ",tb1.J2021 as tb1_J2021"
        SQLtxt += ",tb1.J2031 as tb1_J2031"
        SQLtxt += ",tb1.J2201 as tb1_J2201"
        SQLtxt += ",tb1.J2205 as tb1_J2205"
        SQLtxt += ",tb1.J2211 as tb1_J2211"
        SQLtxt += ",tb1.J2215 as tb1_J2215"
        SQLtxt += ",tb1.J104001 as tb1_J104001"
        SQLtxt += ",tb1.J104002 as tb1_J104002"
        SQLtxt += ",tb1.J104003 as tb1_J104003"
        SQLtxt += ",tb1.J104004 as tb1_J104004"
        SQLtxt += ",tb1.J104005 as tb1_J104005"
        SQLtxt += ",tb1.J104006 as tb1_J104006"
        SQLtxt += ",tb1.J104007 as tb1_J104007"
        SQLtxt += ",tb1.J104008 as tb1_J104008"
        SQLtxt += ",tb1.J104009 as tb1_J104009"
        SQLtxt += ",tb1.J104010 as tb1_J104010"
        SQLtxt += ",tb1.J104011 as tb1_J104011"
        SQLtxt += ",tb1.J104012 as tb1_J104012"
        SQLtxt += ",tb1.J104013 as tb1_J104013"
        SQLtxt += ",tb1.J104014 as tb1_J104014"
        SQLtxt += ",tb1.J104015 as tb1_J104015"
        SQLtxt += ",tb1.J104101 as tb1_J104101"
        SQLtxt += ",tb1.J104102 as tb1_J104102"
        SQLtxt += ",tb1.J104103 as tb1_J104103"
        SQLtxt += ",tb1.J104104 as tb1_J104104"
        SQLtxt += ",tb1.J104105 as tb1_J104105"
        SQLtxt += ",tb1.J104106 as tb1_J104106"
        SQLtxt += ",tb1.J104107 as tb1_J104107"
        SQLtxt += ",tb1.J104108 as tb1_J104108"
        SQLtxt += ",tb1.J104109 as tb1_J104109"
        SQLtxt += ",tb1.J104110 as tb1_J104110"
        SQLtxt += ",tb1.J104111 as tb1_J104111"
        SQLtxt += ",tb1.J104112 as tb1_J104112"
        SQLtxt += ",tb1.J104113 as tb1_J104113"
        SQLtxt += ",tb1.J104114 as tb1_J104114"
        SQLtxt += ",tb1.J104115 as tb1_J104115"
        SQLtxt += ",tb1.J104401 as tb1_J104401"
        SQLtxt += ",tb1.J104402 as tb1_J104402"
        SQLtxt += ",tb1.J104403 as tb1_J104403"
        SQLtxt += ",tb1.J104404 as tb1_J104404"
        SQLtxt += ",tb1.J104405 as tb1_J104405"
        SQLtxt += ",tb1.J104406 as tb1_J104406"
        SQLtxt += ",tb1.J104407 as tb1_J104407"
        SQLtxt += ",tb1.J104408 as tb1_J104408"
        SQLtxt += ",tb1.J104409 as tb1_J104409"
        SQLtxt += ",tb1.J104410 as tb1_J104410"
        SQLtxt += ",tb1.J104411 as tb1_J104411"
        SQLtxt += ",tb1.J104412 as tb1_J104412"
        SQLtxt += ",tb1.J104413 as tb1_J104413"
        SQLtxt += ",tb1.J104414 as tb1_J104414"
        SQLtxt += ",tb1.J104415 as tb1_J104415"
        SQLtxt += ",tb1.J104501 as tb1_J104501"
        SQLtxt += ",tb1.J104502 as tb1_J104502"
        SQLtxt += ",tb1.J104503 as tb1_J104503"
        SQLtxt += ",tb1.J104504 as tb1_J104504"
        SQLtxt += ",tb1.J104505 as tb1_J104505"
        SQLtxt += ",tb1.J104506 as tb1_J104506"
        SQLtxt += ",tb1.J104507 as tb1_J104507"
        SQLtxt += ",tb1.J104508 as tb1_J104508"
        SQLtxt += ",tb1.J104509 as tb1_J104509"
        SQLtxt += ",tb1.J104510 as tb1_J104510"
        SQLtxt += ",tb1.J104511 as tb1_J104511"
        SQLtxt += ",tb1.J104512 as tb1_J104512"
        SQLtxt += ",tb1.J104513 as tb1_J104513"
        SQLtxt += ",tb1.J104514 as tb1_J104514"
        SQLtxt += ",tb1.J104515 as tb1_J104515"
        SQLtxt += ",tb1.J204001 as tb1_J204001"
        SQLtxt += ",tb1.J204002 as tb1_J204002"
        SQLtxt += ",tb1.J204003 as tb1_J204003"
        SQLtxt += ",tb1.J204004 as tb1_J204004"
        SQLtxt += ",tb1.J204005 as tb1_J204005"
        SQLtxt += ",tb1.J204006 as tb1_J204006"
        SQLtxt += ",tb1.J204007 as tb1_J204007"
        SQLtxt += ",tb1.J204008 as tb1_J204008"
        SQLtxt += ",tb1.J204009 as tb1_J204009"
        SQLtxt += ",tb1.J204101 as tb1_J204101"
        SQLtxt += ",tb1.J204102 as tb1_J204102"
        SQLtxt += ",tb1.J204103 as tb1_J204103"
        SQLtxt += ",tb1.J204104 as tb1_J204104"
        SQLtxt += ",tb1.J204105 as tb1_J204105"
        SQLtxt += ",tb1.J204106 as tb1_J204106"
        SQLtxt += ",tb1.J204107 as tb1_J204107"
        SQLtxt += ",tb1.J204108 as tb1_J204108"
        SQLtxt += ",tb1.J204109 as tb1_J204109"
        SQLtxt += ",tb1.J204401 as tb1_J204401"
        SQLtxt += ",tb1.J204402 as tb1_J204402"
        SQLtxt += ",tb1.J204403 as tb1_J204403"
        SQLtxt += ",tb1.J204404 as tb1_J204404"
        SQLtxt += ",tb1.J204405 as tb1_J204405"
        SQLtxt += ",tb1.J204406 as tb1_J204406"
        SQLtxt += ",tb1.J204407 as tb1_J204407"
        SQLtxt += ",tb1.J204408 as tb1_J204408"
        SQLtxt += ",tb1.J204409 as tb1_J204409"
        SQLtxt += ",tb1.J204501 as tb1_J204501"
        SQLtxt += ",tb1.J204502 as tb1_J204502"
        SQLtxt += ",tb1.J204503 as tb1_J204503"
        SQLtxt += ",tb1.J204504 as tb1_J204504"
        SQLtxt += ",tb1.J204505 as tb1_J204505"
        SQLtxt += ",tb1.J204506 as tb1_J204506"
        SQLtxt += ",tb1.J204507 as tb1_J204507"
        SQLtxt += ",tb1.J204508 as tb1_J204508"
        SQLtxt += ",tb1.J204509 as tb1_J204509"

        ' These columns come from the inner-joined tb2. A tb1 row without a matching JISY07002A
        ' row on NENDO, TCD and HCD is dropped from the result.
        SQLtxt += ",tb2.J3021 as tb2_J3021"
        SQLtxt += ",tb2.J3031 as tb2_J3031"
        SQLtxt += ",tb2.J3201 as tb2_J3201"
        SQLtxt += ",tb2.J3205 as tb2_J3205"
        SQLtxt += ",tb2.J3211 as tb2_J3211"
        SQLtxt += ",tb2.J3215 as tb2_J3215"
        SQLtxt += ",tb2.J4021 as tb2_J4021"
        SQLtxt += ",tb2.J4031 as tb2_J4031"
        SQLtxt += ",tb2.J4201 as tb2_J4201"
        SQLtxt += ",tb2.J4205 as tb2_J4205"
        SQLtxt += ",tb2.J4211 as tb2_J4211"
        SQLtxt += ",tb2.J4215 as tb2_J4215"
        SQLtxt += ",tb2.J5211 as tb2_J5211"
        SQLtxt += ",tb2.J5215 as tb2_J5215"
        SQLtxt += ",tb2.J1191 as tb2_J1191"
        SQLtxt += ",tb2.J2191 as tb2_J2191"
        SQLtxt += ",tb2.J3191 as tb2_J3191"
        SQLtxt += ",tb2.J4191 as tb2_J4191"
        SQLtxt += ",tb2.J5191 as tb2_J5191"
        SQLtxt += ",tb2.J304001 as tb2_J304001"
        SQLtxt += ",tb2.J304002 as tb2_J304002"
        SQLtxt += ",tb2.J304003 as tb2_J304003"
        SQLtxt += ",tb2.J304004 as tb2_J304004"
        SQLtxt += ",tb2.J304005 as tb2_J304005"
        SQLtxt += ",tb2.J304006 as tb2_J304006"
        SQLtxt += ",tb2.J304007 as tb2_J304007"
        SQLtxt += ",tb2.J304008 as tb2_J304008"
        SQLtxt += ",tb2.J304009 as tb2_J304009"
        SQLtxt += ",tb2.J304101 as tb2_J304101"
        SQLtxt += ",tb2.J304102 as tb2_J304102"
        SQLtxt += ",tb2.J304103 as tb2_J304103"
        SQLtxt += ",tb2.J304104 as tb2_J304104"
        SQLtxt += ",tb2.J304105 as tb2_J304105"
        SQLtxt += ",tb2.J304106 as tb2_J304106"
        SQLtxt += ",tb2.J304107 as tb2_J304107"
        SQLtxt += ",tb2.J304108 as tb2_J304108"
        SQLtxt += ",tb2.J304109 as tb2_J304109"
        SQLtxt += ",tb2.J304401 as tb2_J304401"
        SQLtxt += ",tb2.J304402 as tb2_J304402"
        SQLtxt += ",tb2.J304403 as tb2_J304403"
        SQLtxt += ",tb2.J304404 as tb2_J304404"
        SQLtxt += ",tb2.J304405 as tb2_J304405"
        SQLtxt += ",tb2.J304406 as tb2_J304406"
        SQLtxt += ",tb2.J304407 as tb2_J304407"
        SQLtxt += ",tb2.J304408 as tb2_J304408"
        SQLtxt += ",tb2.J304409 as tb2_J304409"
        SQLtxt += ",tb2.J304501 as tb2_J304501"
        SQLtxt += ",tb2.J304502 as tb2_J304502"
        SQLtxt += ",tb2.J304503 as tb2_J304503"
        SQLtxt += ",tb2.J304504 as tb2_J304504"
        SQLtxt += ",tb2.J304505 as tb2_J304505"
        SQLtxt += ",tb2.J304506 as tb2_J304506"
        SQLtxt += ",tb2.J304507 as tb2_J304507"
        SQLtxt += ",tb2.J304508 as tb2_J304508"
        SQLtxt += ",tb2.J304509 as tb2_J304509"
        SQLtxt += ",tb2.J404001 as tb2_J404001"
        SQLtxt += ",tb2.J404002 as tb2_J404002"
        SQLtxt += ",tb2.J404003 as tb2_J404003"
        SQLtxt += ",tb2.J404004 as tb2_J404004"
        SQLtxt += ",tb2.J404005 as tb2_J404005"
        SQLtxt += ",tb2.J404006 as tb2_J404006"
        SQLtxt += ",tb2.J404007 as tb2_J404007"
        SQLtxt += ",tb2.J404008 as tb2_J404008"
        SQLtxt += ",tb2.J404009 as tb2_J404009"
        SQLtxt += ",tb2.J404101 as tb2_J404101"
        SQLtxt += ",tb2.J404102 as tb2_J404102"
        SQLtxt += ",tb2.J404103 as tb2_J404103"
        SQLtxt += ",tb2.J404104 as tb2_J404104"
        SQLtxt += ",tb2.J404105 as tb2_J404105"
        SQLtxt += ",tb2.J404106 as tb2_J404106"
        SQLtxt += ",tb2.J404107 as tb2_J404107"
        SQLtxt += ",tb2.J404108 as tb2_J404108"
        SQLtxt += ",tb2.J404109 as tb2_J404109"
        SQLtxt += ",tb2.J404401 as tb2_J404401"
        SQLtxt += ",tb2.J404402 as tb2_J404402"
        SQLtxt += ",tb2.J404403 as tb2_J404403"
        SQLtxt += ",tb2.J404404 as tb2_J404404"
        SQLtxt += ",tb2.J404405 as tb2_J404405"
        SQLtxt += ",tb2.J404406 as tb2_J404406"
        SQLtxt += ",tb2.J404407 as tb2_J404407"
        SQLtxt += ",tb2.J404408 as tb2_J404408"
        SQLtxt += ",tb2.J404409 as tb2_J404409"
        SQLtxt += ",tb2.J404501 as tb2_J404501"
        SQLtxt += ",tb2.J404502 as tb2_J404502"
        SQLtxt += ",tb2.J404503 as tb2_J404503"
        SQLtxt += ",tb2.J404504 as tb2_J404504"
        SQLtxt += ",tb2.J404505 as tb2_J404505"
        SQLtxt += ",tb2.J404506 as tb2_J404506"
        SQLtxt += ",tb2.J404507 as tb2_J404507"
        SQLtxt += ",tb2.J404508 as tb2_J404508"
        SQLtxt += ",tb2.J404509 as tb2_J404509"
        ' The four strings returned by cm.GetWareki, for gﾈﾝﾄﾞ shifted by -2, -1, 0 and +1 years,
        ' have their spaces removed and are quoted as literals. Every row therefore carries the
        ' same four values.
        SQLtxt += ",'" + cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki02"
        SQLtxt += ",'" + cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki01"
        SQLtxt += ",'" + cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") + "' as Wareki"
        SQLtxt += ",'" + cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki1"
        SQLtxt += ", hm1.TNM as hm1_TNM"
        SQLtxt += ", hm1.HNM as hm1_HNM"
        SQLtxt += ", tm1.TNM as tm1_TNM"
        ' Prefers oldhcd when it is greater than zero, else hcd, as three zero-padded digits; FM
        ' drops the sign padding. For example, oldhcd 0 and hcd 7 give "007", and oldhcd 12 gives
        ' "012" whatever hcd is.
        SQLtxt += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        SQLtxt += ", jm1.印刷F as jm1_印刷F"
        SQLtxt += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' Only the time part of ﾁｪｯｸ時間 is returned, as text in 24-hour HH:MI:SS form.
        SQLtxt += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        SQLtxt += ", gm1.GENGO as gm1_GENGO"
        SQLtxt += ", gm1.SDATE as gm1_SDATE"
        SQLtxt += ", gm2.GENGO as gm2_GENGO"
        SQLtxt += ", gm2.SDATE as gm2_SDATE"
        SQLtxt += ", gm3.GENGO as gm3_GENGO"
        SQLtxt += ", gm3.SDATE as gm3_SDATE"
        ' VB's And binds tighter than Or, so the test reads (1..299) Or 0 Or 999. Those insurer
        ' numbers go back three months from gﾈﾝｹﾞﾂ and all others go back two. For example, a July
        ' gﾈﾝｹﾞﾂ gives April for insurer 5 and May for insurer 300. IIf evaluates both DateAdd
        ' calls before choosing one.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))         '対象月（7月の場合は4月）

        'Where中に"-"が入ると式とみなされるため条件を"と"で囲む
        SQLtxt += ",'" & stuki & "' as stuki"

        SQLtxt += " from JISY07001A as tb1"
        ' tb2 is inner-joined, so only keys present in both tables produce rows.
        SQLtxt += " inner join JISY07002A as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' Left joins keep a row even without a matching master record; hm1_ and tm1_ columns are
        ' then null.
        SQLtxt += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        SQLtxt += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The GROUP BY with no aggregates keeps distinct status rows. The DIV='J' test sits in the
        ' join condition, so a missing status leaves jm1_ columns null instead of removing the
        ' row. If one key has several distinct status combinations, the tb1 row appears once per
        ' combination.
        SQLtxt += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' Each GENGO join picks the row whose SDATE..EDATE range contains the given date, compared
        ' as 8-digit yyyyMMdd text, where string order matches date order. gm1 uses gﾈﾝﾄﾞ, gm2
        ' uses gﾈﾝｹﾞﾂ and gm3 uses stuki. If no range matches, that alias's columns are null;
        ' overlapping ranges would repeat rows.
        SQLtxt += " left join GENGO as gm1 on gm1.SDATE <= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "' AND gm1.EDATE >= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "'"
        SQLtxt += " left join GENGO as gm2 on gm2.SDATE <= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "' AND gm2.EDATE >= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "'"
        SQLtxt += " left join GENGO as gm3 on gm3.SDATE <= '" + stuki.ToString("yyyyMMdd") + "' AND gm3.EDATE >= '" + stuki.ToString("yyyyMMdd") + "'"

        ' NENDO is compared as quoted text built from gﾈﾝﾄﾞ's default string form, and TCD as a
        ' bare number.
        SQLtxt += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  "
        ' When gikbn1 is 0, only the single insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is selected. When it is 1, every
        ' insurer whose 保険者マスタ SEL is 1 is selected. Any other gikbn1 value matches no rows.
        SQLtxt += "((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or "
        ' The HCD range 1..299 applies in both modes. A single-insurer request for 0 or 999
        ' therefore returns no rows, even though the stuki rule above treats those numbers
        ' specially.
        SQLtxt += "( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))  and  tb1.HCD between 001 and 299"
        ' Rows come out in ascending insurer code, so in the SEL-based mode they are grouped per
        ' insurer.
        SQLtxt += " order by tb1.hcd"
        SQLtxt += ";"

        Try
            ' PrintExec receives the report id and the complete SQL text, and its Boolean decides
            ' this method's return value.
            bln = PrintExec("J06005印", SQLtxt)
            If bln = True Then
                J06005印_Print = True
            End If
        Catch ex As Exception
            ' Rethrows with the report id prefixed to the message and the original exception kept
            ' as InnerException, so a caller can tell which report failed.
            Throw New Exception("J06005印" & ex.Message, ex)
        End Try
    End Function
End Class
