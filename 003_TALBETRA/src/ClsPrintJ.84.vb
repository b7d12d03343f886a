' Builds one large SELECT statement as a string and passes it, under the report name J070211F印, to
' PrintExec to print. Per insurer code, the query joins four per-year tables and pulls a fixed set
' of numbered columns from each. It adds values looked up from JISY08KF722 for the selected
' category, plus era-formatted labels for the year and the years around it. It also adds master,
' status and era lookups, and a title pair picked by gskbn1. The shared values gskbn1, gﾈﾝﾄﾞ,
' gﾈﾝｹﾞﾂ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ must be set before the call, because every filter and
' label in the query comes from them.
Option Strict Off
Imports Microsoft.VisualBasic
Imports System
Imports Microsoft.Reporting.WebForms
Imports TALBETRA.ModPublic

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns True only when PrintExec reports success for the built query and False when it
    ''' returns False. Any exception is rethrown with the report name and the category code in the
    ''' message, and the original error is kept as the inner exception.
    ''' </summary>
    Public Function J070211F印_Print() As Boolean
        Dim RtnFlag As Boolean = False
        Dim sql As String = ""
        ' Doubles each single quote so that gskbn1 can sit inside the quoted KBN literals below
        ' without ending them early; for example, a value A'B becomes A''B.
        Dim kbnSql As String = Replace(gskbn1, "'", "''")

        sql = "select "
        sql &= " tb1.TCD as tb1_TCD"
        sql &= ",tb1.HCD as tb1_HCD"
        sql &= ",tb1.NENDO as tb1_NENDO"
        ' Each loop appends 15 columns with a two-digit suffix from 01 to 15, so J101101 through
        ' J101115 here. The alias repeats the column name behind a table prefix (tb1_, tb2_ and so
        ' on), and that alias is the field name the print job receives, so renaming one changes
        ' what the report binds to.
        For i As Integer = 1 To 15
            sql &= ",tb1.J" & "1011" & i.ToString("00") & " as tb1_J" & "1011" & i.ToString("00")
        Next
        For i As Integer = 1 To 15
            sql &= ",tb1.J" & "1012" & i.ToString("00") & " as tb1_J" & "1012" & i.ToString("00")
        Next
        For i As Integer = 1 To 15
            sql &= ",tb1.J" & "1013" & i.ToString("00") & " as tb1_J" & "1013" & i.ToString("00")
        Next
        For i As Integer = 1 To 15
            sql &= ",tb1.J" & "1014" & i.ToString("00") & " as tb1_J" & "1014" & i.ToString("00")
        Next
        For i As Integer = 1 To 15
            sql &= ",tb1.J" & "1015" & i.ToString("00") & " as tb1_J" & "1015" & i.ToString("00")
        Next
        For i As Integer = 1 To 15
            sql &= ",tb1.J" & "1016" & i.ToString("00") & " as tb1_J" & "1016" & i.ToString("00")
        Next
        For i As Integer = 1 To 15
            sql &= ",tb1.J" & "1017" & i.ToString("00") & " as tb1_J" & "1017" & i.ToString("00")
        Next
        For i As Integer = 1 To 15
            sql &= ",tb1.J" & "1018" & i.ToString("00") & " as tb1_J" & "1018" & i.ToString("00")
        Next
        ' The 1010 and 1019 groups come after 1018 in the select list. This gives tb1 ten groups,
        ' 150 columns, and tb2 the same pattern. Order matters only to consumers that read by
        ' position, not by alias.
        For i As Integer = 1 To 15
            sql &= ",tb1.J" & "1010" & i.ToString("00") & " as tb1_J" & "1010" & i.ToString("00")
        Next
        For i As Integer = 1 To 15
            sql &= ",tb1.J" & "1019" & i.ToString("00") & " as tb1_J" & "1019" & i.ToString("00")
        Next
        For i As Integer = 1 To 15
            sql &= ",tb2.J" & "2011" & i.ToString("00") & " as tb2_J" & "2011" & i.ToString("00")
        Next
        For i As Integer = 1 To 15
            sql &= ",tb2.J" & "2012" & i.ToString("00") & " as tb2_J" & "2012" & i.ToString("00")
        Next
        For i As Integer = 1 To 15
            sql &= ",tb2.J" & "2013" & i.ToString("00") & " as tb2_J" & "2013" & i.ToString("00")
        Next
        For i As Integer = 1 To 15
            sql &= ",tb2.J" & "2014" & i.ToString("00") & " as tb2_J" & "2014" & i.ToString("00")
        Next
        For i As Integer = 1 To 15
            sql &= ",tb2.J" & "2015" & i.ToString("00") & " as tb2_J" & "2015" & i.ToString("00")
        Next
        For i As Integer = 1 To 15
            sql &= ",tb2.J" & "2016" & i.ToString("00") & " as tb2_J" & "2016" & i.ToString("00")
        Next
        For i As Integer = 1 To 15
            sql &= ",tb2.J" & "2017" & i.ToString("00") & " as tb2_J" & "2017" & i.ToString("00")
        Next
        For i As Integer = 1 To 15
            sql &= ",tb2.J" & "2018" & i.ToString("00") & " as tb2_J" & "2018" & i.ToString("00")
        Next
        For i As Integer = 1 To 15
            sql &= ",tb2.J" & "2010" & i.ToString("00") & " as tb2_J" & "2010" & i.ToString("00")
        Next
        For i As Integer = 1 To 15
            sql &= ",tb2.J" & "2019" & i.ToString("00") & " as tb2_J" & "2019" & i.ToString("00")
        Next
        ' tb3 and tb4 have no 016 group, so each contributes nine groups, 135 columns. With tb1
        ' and tb2 that makes 570 numbered columns in all, plus the three key columns.
        For i As Integer = 1 To 15
            sql &= ",tb3.J" & "3011" & i.ToString("00") & " as tb3_J" & "3011" & i.ToString("00")
        Next
        For i As Integer = 1 To 15
            sql &= ",tb3.J" & "3012" & i.ToString("00") & " as tb3_J" & "3012" & i.ToString("00")
        Next
        For i As Integer = 1 To 15
            sql &= ",tb3.J" & "3013" & i.ToString("00") & " as tb3_J" & "3013" & i.ToString("00")
        Next
        For i As Integer = 1 To 15
            sql &= ",tb3.J" & "3014" & i.ToString("00") & " as tb3_J" & "3014" & i.ToString("00")
        Next
        For i As Integer = 1 To 15
            sql &= ",tb3.J" & "3015" & i.ToString("00") & " as tb3_J" & "3015" & i.ToString("00")
        Next
        For i As Integer = 1 To 15
            sql &= ",tb3.J" & "3017" & i.ToString("00") & " as tb3_J" & "3017" & i.ToString("00")
        Next
        For i As Integer = 1 To 15
            sql &= ",tb3.J" & "3018" & i.ToString("00") & " as tb3_J" & "3018" & i.ToString("00")
        Next
        For i As Integer = 1 To 15
            sql &= ",tb3.J" & "3010" & i.ToString("00") & " as tb3_J" & "3010" & i.ToString("00")
        Next
        For i As Integer = 1 To 15
            sql &= ",tb3.J" & "3019" & i.ToString("00") & " as tb3_J" & "3019" & i.ToString("00")
        Next
        For i As Integer = 1 To 15
            sql &= ",tb4.J" & "4011" & i.ToString("00") & " as tb4_J" & "4011" & i.ToString("00")
        Next
        For i As Integer = 1 To 15
            sql &= ",tb4.J" & "4012" & i.ToString("00") & " as tb4_J" & "4012" & i.ToString("00")
        Next
        For i As Integer = 1 To 15
            sql &= ",tb4.J" & "4013" & i.ToString("00") & " as tb4_J" & "4013" & i.ToString("00")
        Next
        For i As Integer = 1 To 15
            sql &= ",tb4.J" & "4014" & i.ToString("00") & " as tb4_J" & "4014" & i.ToString("00")
        Next
        For i As Integer = 1 To 15
            sql &= ",tb4.J" & "4015" & i.ToString("00") & " as tb4_J" & "4015" & i.ToString("00")
        Next
        For i As Integer = 1 To 15
            sql &= ",tb4.J" & "4017" & i.ToString("00") & " as tb4_J" & "4017" & i.ToString("00")
        Next
        For i As Integer = 1 To 15
            sql &= ",tb4.J" & "4018" & i.ToString("00") & " as tb4_J" & "4018" & i.ToString("00")
        Next
        For i As Integer = 1 To 15
            sql &= ",tb4.J" & "4010" & i.ToString("00") & " as tb4_J" & "4010" & i.ToString("00")
        Next
        For i As Integer = 1 To 15
            sql &= ",tb4.J" & "4019" & i.ToString("00") & " as tb4_J" & "4019" & i.ToString("00")
        Next
        ' Scalar subquery for the insurer name, keyed by prefecture and insurer code. It yields
        ' null when no master row matches, and the statement fails if more than one row matches.
        sql &= ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"
        ' Each of the following subqueries reads one column of JISY08KF722 for the same year,
        ' prefecture, insurer and category (KBN = escaped gskbn1). Each must find at most one row
        ' or the database raises an error, and each yields null when no row exists for the
        ' selected category.
        sql &= ",(select J1501 from JISY08KF722 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbnSql & "') as J1501"
        sql &= ",(select J1502 from JISY08KF722 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbnSql & "') as J1502"
        sql &= ",(select J1503 from JISY08KF722 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbnSql & "') as J1503"
        sql &= ",(select J1504 from JISY08KF722 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbnSql & "') as J1504"
        sql &= ",(select J1505 from JISY08KF722 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbnSql & "') as J1505"
        sql &= ",(select J1506 from JISY08KF722 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbnSql & "') as J1506"
        sql &= ",(select J1508 from JISY08KF722 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbnSql & "') as J1508"
        sql &= ",(select J1509 from JISY08KF722 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbnSql & "') as J1509"
        sql &= ",(select J3501 from JISY08KF722 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbnSql & "') as J3501"
        sql &= ",(select J3502 from JISY08KF722 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbnSql & "') as J3502"
        sql &= ",(select J3503 from JISY08KF722 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbnSql & "') as J3503"
        sql &= ",(select J3504 from JISY08KF722 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbnSql & "') as J3504"
        sql &= ",(select J3505 from JISY08KF722 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbnSql & "') as J3505"
        sql &= ",(select J3508 from JISY08KF722 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbnSql & "') as J3508"
        sql &= ",(select J3509 from JISY08KF722 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbnSql & "') as J3509"
        sql &= ",(select J0151 from JISY08KF722 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbnSql & "') as J0151"
        sql &= ",(select J2501 from JISY08KF722 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbnSql & "') as J2501"
        sql &= ",(select J2502 from JISY08KF722 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbnSql & "') as J2502"
        sql &= ",(select J2503 from JISY08KF722 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbnSql & "') as J2503"
        sql &= ",(select J2504 from JISY08KF722 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbnSql & "') as J2504"
        sql &= ",(select J2505 from JISY08KF722 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbnSql & "') as J2505"
        sql &= ",(select J2506 from JISY08KF722 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbnSql & "') as J2506"
        sql &= ",(select J2508 from JISY08KF722 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbnSql & "') as J2508"
        sql &= ",(select J2509 from JISY08KF722 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbnSql & "') as J2509"
        sql &= ",(select J4501 from JISY08KF722 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbnSql & "') as J4501"
        sql &= ",(select J4502 from JISY08KF722 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbnSql & "') as J4502"
        sql &= ",(select J4503 from JISY08KF722 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbnSql & "') as J4503"
        sql &= ",(select J4504 from JISY08KF722 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbnSql & "') as J4504"
        sql &= ",(select J4505 from JISY08KF722 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbnSql & "') as J4505"
        sql &= ",(select J4508 from JISY08KF722 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbnSql & "') as J4508"
        sql &= ",(select J4509 from JISY08KF722 where  NENDO=tb1.NENDO  and  TCD=tb1.TCD  and  HCD=tb1.HCD  and  KBN='" & kbnSql & "') as J4509"
        ' The era label is computed in VB from the result of cm.GetWareki, with spaces stripped,
        ' and then embedded as a constant string literal. Every output row therefore carries the
        ' same Wareki value.
        sql &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        ' Wareki1 to Wareki5 step forward one to five years from gﾈﾝﾄﾞ, and Wareki01 to Wareki05
        ' step back one to five years. DateAdd with "yyyy" shifts the year and keeps month and
        ' day.
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        sql &= ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
        sql &= ", hm1.TNM as hm1_TNM"
        sql &= ", hm1.HNM as hm1_HNM"
        sql &= ", tm1.TNM as tm1_TNM"
        ' Uses the old insurer code when it is greater than zero, otherwise the current code. A
        ' null old code fails the test and falls to the current code. FM000 pads to three digits
        ' without a leading sign space, so 7 prints as 007.
        sql &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sql &= ", jm1.印刷F as jm1_印刷F"
        sql &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' Formats only the time portion as 24-hour HH:MI:SS text, so 13:05:09 stays 13:05:09
        ' rather than becoming a 12-hour form.
        sql &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        sql &= ", gm1.GENGO as gm1_GENGO"
        sql &= ", gm1.SDATE as gm1_SDATE"
        sql &= ", gm2.GENGO as gm2_GENGO"
        sql &= ", gm2.SDATE as gm2_SDATE"
        sql &= ", gm3.GENGO as gm3_GENGO"
        sql &= ", gm3.SDATE as gm3_SDATE"
        '------------------------------------------------------
        Dim stuki As Date
        ' And binds tighter than Or, so the test reads: insurer number in 1..299, or exactly 0, or
        ' exactly 999. Those cases go back three months from gﾈﾝｹﾞﾂ; any other number goes back
        ' two. For example, with gﾈﾝｹﾞﾂ = 2024-06-01, insurer 150 gives 2024-03-01 and insurer 300
        ' gives 2024-04-01. IIf evaluates both DateAdd calls either way. Its Object result is
        ' assigned to a Date, which Option Strict Off allows.
        stuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        '------------------------------------------------------
        sql &= ",'" & stuki & "' as stuki"
        ' Each recognised category adds a fixed form title and target-period text as constant
        ' columns. A Z suffix gives the same target period with a continuation-sheet title, and
        ' 721A maps to (その１－１０). Any other code yields two empty strings rather than an error, so
        ' the report still prints with blank titles.
        Select Case gskbn1
            Case "7211"
                sql &= ",'様式第７－２（その１－１）附表' as 様式名"
                sql &= ",'（国保組合従来分（平成27年度以前分再掲）/70歳以上一般の８割給付分）' as 対象年度"
            Case "7211Z"
                sql &= ",'様式第７－２（その１－１）附表（続紙）' as 様式名"
                sql &= ",'（国保組合従来分（平成27年度以前分再掲）/70歳以上一般の８割給付分）' as 対象年度"
            Case "7212"
                sql &= ",'様式第７－２（その１－２）附表' as 様式名"
                sql &= ",'（国保組合従来分（平成28年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"
            Case "7212Z"
                sql &= ",'様式第７－２（その１－２）附表（続紙）' as 様式名"
                sql &= ",'（国保組合従来分（平成28年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"
            Case "7213"
                sql &= ",'様式第７－２（その１－３）附表' as 様式名"
                sql &= ",'（国保組合従来分（平成29年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"
            Case "7213Z"
                sql &= ",'様式第７－２（その１－３）附表（続紙）' as 様式名"
                sql &= ",'（国保組合従来分（平成29年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"
            Case "7214"
                sql &= ",'様式第７－２（その１－４）附表' as 様式名"
                sql &= ",'（国保組合従来分（平成30年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"
            Case "7214Z"
                sql &= ",'様式第７－２（その１－４）附表（続紙）' as 様式名"
                sql &= ",'（国保組合従来分（平成30年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"
            Case "7215"
                sql &= ",'様式第７－２（その１－５）附表' as 様式名"
                sql &= ",'（国保組合従来分（令和１年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"
            Case "7215Z"
                sql &= ",'様式第７－２（その１－５）附表（続紙）' as 様式名"
                sql &= ",'（国保組合従来分（令和１年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"
            Case "7216"
                sql &= ",'様式第７－２（その１－６）附表' as 様式名"
                sql &= ",'（国保組合従来分（令和２年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"
            Case "7216Z"
                sql &= ",'様式第７－２（その１－６）附表（続紙）' as 様式名"
                sql &= ",'（国保組合従来分（令和２年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"
            Case "7217"
                sql &= ",'様式第７－２（その１－７）附表' as 様式名"
                sql &= ",'（国保組合従来分（令和３年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"
            Case "7217Z"
                sql &= ",'様式第７－２（その１－７）附表（続紙）' as 様式名"
                sql &= ",'（国保組合従来分（令和３年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"
            Case "7218"
                sql &= ",'様式第７－２（その１－８）附表' as 様式名"
                sql &= ",'（国保組合従来分（令和４年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"
            Case "7218Z"
                sql &= ",'様式第７－２（その１－８）附表（続紙）' as 様式名"
                sql &= ",'（国保組合従来分（令和４年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"
            Case "7219"
                sql &= ",'様式第７－２（その１－９）附表' as 様式名"
                sql &= ",'（国保組合従来分（令和５年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"
            Case "7219Z"
                sql &= ",'様式第７－２（その１－９）附表（続紙）' as 様式名"
                sql &= ",'（国保組合従来分（令和５年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"
            Case "721A"
                sql &= ",'様式第７－２（その１－１０）附表' as 様式名"
                sql &= ",'（国保組合従来分（令和６年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"
            Case "721AZ"
                sql &= ",'様式第７－２（その１－１０）附表（続紙）' as 様式名"
                sql &= ",'（国保組合従来分（令和６年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"
            Case Else
                sql &= ",'' as 様式名"
                sql &= ",'' as 対象年度"
        End Select
        ' tb1 drives the query, and the inner joins keep only insurer rows that exist in all four
        ' tables for the same year, prefecture and insurer. An insurer missing from any one table
        ' drops out of the report entirely.
        sql &= " from JISYFINP1 as tb1"
        sql &= " inner join JISYFINP2 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        sql &= " inner join JISYFINP3 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        sql &= " inner join JISYFINP4 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"
        ' Left joins keep each row even when the master entry is missing, so hm1 and tm1 columns
        ' come back null instead of removing the insurer.
        sql &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sql &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping by every selected column makes the derived table a distinct list of status
        ' rows. DIV='J' sits in the join condition rather than the WHERE clause, so insurers
        ' without a J status still appear with null status fields. Several distinct J status rows
        ' for one insurer would repeat that insurer's row.
        sql &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' Picks the era whose SDATE..EDATE range contains the date, comparing against the
        ' eight-digit yyyyMMdd text. gm1 uses the year date, gm2 the month date and gm3 the
        ' shifted stuki date. If era ranges overlapped at a date, each matching era would multiply
        ' the rows.
        sql &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sql &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        sql &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        ' The year is quoted using the default Date-to-String conversion, while the prefecture
        ' number is placed unquoted as a number. Results are limited to that one year and
        ' prefecture, and then ordered by insurer code.
        sql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        sql &= " order by tb1.hcd"
        sql &= ";"
        Try
            '印刷
            If PrintExec("J070211F印", sql) = True Then
                RtnFlag = True
            End If
        Catch ex As Exception
            ' Wraps any failure from the query or printing, prefixing the report name and category
            ' code so the message shows which variant failed, and keeps the original exception as
            ' the inner one.
            Throw New Exception("J070211F印" & "(" & gskbn1 & ") " & ex.Message, ex)
        End Try
        Return RtnFlag
    End Function

End Class
