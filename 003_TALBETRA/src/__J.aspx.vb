' Builds three report queries and hands each one to PrintExec with its report key. Each method
' returns True only when PrintExec returns True. J11印_Print and J112印_Print both read JISY12 and
' differ in the tb1 columns they select, the tb1.DIV value they keep and the key they pass.
' J21印_Print reads JISY21. Every query takes its filter from the shared values gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gikbn1, so these must be set before any of the methods is
' called. Any exception from PrintExec is rethrown as a new exception whose message starts with
' the report key.
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Data.OleDb
Imports System.Web.UI.WebControls
Imports TALBETRA.ClsReportName

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    '共有変数

    Public Function J11印_Print() As Boolean
        ' J11印_Print builds its SQL as one string and gives every selected column a tb1_, hm1_,
        ' tm1_, jm1_ or gmN_ alias prefix. This keeps same-named columns from different tables
        ' apart in the result, for example TNM from both hm1 and tm1.
        Dim blnReturn As Boolean = False
        Dim strSQL As String = ""
        strSQL = "select "
        strSQL = strSQL & " tb1.J0011 as tb1_J0011"
        strSQL = strSQL & ",tb1.J0012 as tb1_J0012"
        strSQL = strSQL & ",tb1.J0013 as tb1_J0013"
        strSQL = strSQL & ",tb1.J0021 as tb1_J0021"
        strSQL = strSQL & ",tb1.J0023 as tb1_J0023"
        strSQL = strSQL & ",tb1.J0031 as tb1_J0031"
        strSQL = strSQL & ",tb1.J0032 as tb1_J0032"
        strSQL = strSQL & ",tb1.J0033 as tb1_J0033"
        strSQL = strSQL & ",tb1.J0224 as tb1_J0224"
        strSQL = strSQL & ",tb1.J0229 as tb1_J0229"
        strSQL = strSQL & ",tb1.J0230 as tb1_J0230"
        strSQL = strSQL & ",tb1.J0233 as tb1_J0233"
        strSQL = strSQL & ",tb1.J0234 as tb1_J0234"
        strSQL = strSQL & ",tb1.J0235 as tb1_J0235"
        strSQL = strSQL & ",tb1.J0236 as tb1_J0236"
        strSQL = strSQL & ",tb1.J0237 as tb1_J0237"
        strSQL = strSQL & ",tb1.J0238 as tb1_J0238"
        strSQL = strSQL & ",tb1.J0807 as tb1_J0807"
        strSQL = strSQL & ",tb1.J0226 as tb1_J0226"
        strSQL = strSQL & ",tb1.J0228 as tb1_J0228"
        strSQL = strSQL & ",tb1.J0239 as tb1_J0239"
        strSQL = strSQL & ",tb1.J0801 as tb1_J0801"
        strSQL = strSQL & ",tb1.J0804 as tb1_J0804"
        strSQL = strSQL & ",tb1.J0240 as tb1_J0240"
        strSQL = strSQL & ",tb1.J0371 as tb1_J0371"
        strSQL = strSQL & ",tb1.J0376 as tb1_J0376"
        strSQL = strSQL & ",tb1.J0377 as tb1_J0377"
        strSQL = strSQL & ",tb1.J0372 as tb1_J0372"
        strSQL = strSQL & ",tb1.J0361 as tb1_J0361"
        strSQL = strSQL & ",tb1.J0362 as tb1_J0362"
        strSQL = strSQL & ",tb1.J0351 as tb1_J0351"
        strSQL = strSQL & ",tb1.J0352 as tb1_J0352"
        strSQL = strSQL & ",tb1.J0341 as tb1_J0341"
        strSQL = strSQL & ",tb1.J0342 as tb1_J0342"
        strSQL = strSQL & ",tb1.J0331 as tb1_J0331"
        strSQL = strSQL & ",tb1.J0332 as tb1_J0332"
        strSQL = strSQL & ",tb1.J0291 as tb1_J0291"
        strSQL = strSQL & ",tb1.J0292 as tb1_J0292"
        strSQL = strSQL & ",tb1.J0281 as tb1_J0281"
        strSQL = strSQL & ",tb1.J0282 as tb1_J0282"
        strSQL = strSQL & ",tb1.J0271 as tb1_J0271"
        strSQL = strSQL & ",tb1.J0272 as tb1_J0272"
        strSQL = strSQL & ",tb1.J0261 as tb1_J0261"
        strSQL = strSQL & ",tb1.J0262 as tb1_J0262"
        strSQL = strSQL & ",tb1.J0251 as tb1_J0251"
        strSQL = strSQL & ",tb1.J0252 as tb1_J0252"
        strSQL = strSQL & ",tb1.J0241 as tb1_J0241"
        strSQL = strSQL & ",tb1.J0242 as tb1_J0242"
        strSQL = strSQL & ",tb1.J0051 as tb1_J0051"
        strSQL = strSQL & ",tb1.J0056 as tb1_J0056"
        strSQL = strSQL & ",tb1.J0057 as tb1_J0057"
        strSQL = strSQL & ",tb1.J0052 as tb1_J0052"
        strSQL = strSQL & ",tb1.J0151 as tb1_J0151"
        strSQL = strSQL & ",tb1.J0152 as tb1_J0152"
        strSQL = strSQL & ",tb1.J0601 as tb1_J0601"
        strSQL = strSQL & ",tb1.J0606 as tb1_J0606"
        strSQL = strSQL & ",tb1.J0607 as tb1_J0607"
        strSQL = strSQL & ",tb1.J0602 as tb1_J0602"
        strSQL = strSQL & ",tb1.J0061 as tb1_J0061"
        strSQL = strSQL & ",tb1.J0062 as tb1_J0062"
        strSQL = strSQL & ",tb1.J0064 as tb1_J0064"
        strSQL = strSQL & ",tb1.J0065 as tb1_J0065"
        strSQL = strSQL & ",tb1.J0071 as tb1_J0071"
        strSQL = strSQL & ",tb1.J0073 as tb1_J0073"
        strSQL = strSQL & ",tb1.J0072 as tb1_J0072"
        strSQL = strSQL & ",tb1.J0075 as tb1_J0075"
        strSQL = strSQL & ",tb1.J0081 as tb1_J0081"
        strSQL = strSQL & ",tb1.J0082 as tb1_J0082"
        strSQL = strSQL & ",tb1.J0084 as tb1_J0084"
        strSQL = strSQL & ",tb1.J0085 as tb1_J0085"
        ' NENDO, TCD and HCD are selected next to the data columns so that each row carries its
        ' own key. When gikbn1 = 1, one query can return rows for several HCD values.
        strSQL = strSQL & ",tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        ' This correlated lookup reads 保険者マスタ on the same TCD and HCD key as the hm1 join. It
        ' comes back null when no master row exists for the key.
        strSQL = strSQL & ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"
        ' The year labels are computed in VB rather than in the database and are embedded as
        ' quoted literals, so they hold the same value on every row. Every space in
        ' cm.GetWarekiR's result is stripped first. Wareki is built from gﾈﾝﾄﾞ, Wareki1 to Wareki5
        ' from one to five years later, and Wareki01 to Wareki05 from one to five years earlier.
        strSQL = strSQL & ",'" & cm.GetWarekiR(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSQL = strSQL & ",'" & cm.GetWarekiR(DateAdd("yyyy", +1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strSQL = strSQL & ",'" & cm.GetWarekiR(DateAdd("yyyy", +2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        strSQL = strSQL & ",'" & cm.GetWarekiR(DateAdd("yyyy", +3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        strSQL = strSQL & ",'" & cm.GetWarekiR(DateAdd("yyyy", +4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        strSQL = strSQL & ",'" & cm.GetWarekiR(DateAdd("yyyy", +5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        strSQL = strSQL & ",'" & cm.GetWarekiR(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL = strSQL & ",'" & cm.GetWarekiR(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL = strSQL & ",'" & cm.GetWarekiR(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        strSQL = strSQL & ",'" & cm.GetWarekiR(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        strSQL = strSQL & ",'" & cm.GetWarekiR(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
        strSQL = strSQL & ", hm1.TNM as hm1_TNM"
        strSQL = strSQL & ", hm1.HNM as hm1_HNM"
        strSQL = strSQL & ", tm1.TNM as tm1_TNM"
        ' If hm1.oldhcd is positive it is shown, otherwise hm1.hcd is. to_char with FM000 pads to
        ' three digits with no leading blank, so an oldhcd of 7 gives "007". An oldhcd of 0 or
        ' null falls through to hcd, so an hcd of 345 gives "345".
        strSQL = strSQL & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSQL = strSQL & ", jm1.印刷F as jm1_印刷F"
        strSQL = strSQL & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' ﾁｪｯｸ時間 is turned into text on the 24-hour HH24:MI:SS pattern, for example 14:05:09, so
        ' this column arrives as a string rather than a time value.
        strSQL = strSQL & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' gm1, gm2 and gm3 supply the GENGO name and SDATE of the GENGO row whose range covers
        ' gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and dtstuki respectively.
        strSQL = strSQL & ", gm1.GENGO as gm1_GENGO"
        strSQL = strSQL & ", gm1.SDATE as gm1_SDATE"
        strSQL = strSQL & ", gm2.GENGO as gm2_GENGO"
        strSQL = strSQL & ", gm2.SDATE as gm2_SDATE"
        strSQL = strSQL & ", gm3.GENGO as gm3_GENGO"
        strSQL = strSQL & ", gm3.SDATE as gm3_SDATE"
        ' dtstuki is three months before gﾈﾝｹﾞﾂ when gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 0, 999 or between 1 and 299,
        ' and two months before it otherwise. VB's And binds tighter than Or, so the test reads
        ' (1..299) Or 0 Or 999. With gﾈﾝｹﾞﾂ in month 6, a code of 150 or 999 gives month 3 and a
        ' code of 400 gives month 4. DateAdd clamps the day to the end of the target month, so the
        ' 31st of month 5 minus three months lands on the last day of month 2.
        Dim dtstuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 _
                                  Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' dtstuki is embedded through VB's implicit Date-to-String conversion, which follows the
        ' current culture. The text of stuki therefore depends on regional settings, unlike the
        ' fixed yyyyMMdd form used in the GENGO joins.
        strSQL = strSQL & ",'" & dtstuki & "' as stuki"

        ' tb1 is the only inner source and every other table is left joined. A JISY12 row that
        ' passes the filter is kept even with no master, prefecture, status or GENGO match, and
        ' those columns then come back null.
        strSQL = strSQL & " from JISY12 as tb1"
        strSQL = strSQL & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL = strSQL & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every column collapses identical 状況F rows, so exact duplicates do not
        ' multiply tb1 rows. Rows with the same key that differ in 印刷F, ﾁｪｯｸ日付 or ﾁｪｯｸ時間 still
        ' each give their own output row. Because DIV='J' sits in the ON clause, 状況F rows with
        ' other DIV values are ignored without dropping any tb1 rows.
        strSQL = strSQL & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' SDATE and EDATE are compared as yyyyMMdd text, which sorts in date order because the
        ' year comes first at a fixed width. A date covered by no range leaves the gm columns
        ' null. A date covered by two overlapping ranges yields two rows per tb1 row.
        strSQL = strSQL & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL = strSQL & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL = strSQL & " left join GENGO as gm3 on gm3.SDATE <= '" & dtstuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & dtstuki.ToString("yyyyMMdd") & "'"

        ' With gikbn1 = 0 only the HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is kept, and with gikbn1 = 1 every
        ' HCD whose 保険者マスタ.SEL is 1 is kept instead. Any other gikbn1 value matches nothing. Both
        ' branches are then cut to HCD 300 to 887 and DIV 00, so gikbn1 = 0 with a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ of
        ' 150 returns no rows. gﾈﾝﾄﾞ goes in quoted through the culture-dependent conversion,
        ' while the two codes go in unquoted as numbers.
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ &
        "'   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "" &
        "   and   ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "" &
        "   and    " & gikbn1.ToString() & " = 0)" &
        " or ( (select SEL from 保険者マスタ" &
    " where  TCD = tb1.TCD" &
    "   and   HCD = tb1.HCD" &
    ")  = 1" &
    "   and    " & gikbn1.ToString() & "= 1))" &
    "   and   tb1.HCD between 300 and 887 and tb1.DIV=00"
        ' Rows come back in ascending HCD order, so a gikbn1 = 1 run lists the selected insurers
        ' by code.
        strSQL = strSQL & " ORDER BY tb1.hcd "

        strSQL = strSQL & ";"

        Try
            ' PrintExec receives the report key and the finished SQL. Its Boolean result is the
            ' only thing that sets blnReturn, so a False from it makes this method return False
            ' without raising.
            If PrintExec("J11印", strSQL) = True Then

                blnReturn = True
            End If

        Catch ex As Exception
            ' The original exception is kept as InnerException, and the new message is the report
            ' key followed directly by the inner message with no separator.
            Throw New Exception("J11印" & ex.Message, ex)
        Finally

        End Try

        Return blnReturn
    End Function
    ''' <summary>
    ''' J112印_Print uses the same query shape as J11印_Print over JISY12, with identical header,
    ''' status, GENGO and stuki columns, but a different set of tb1 data columns. It keeps DIV 01
    ''' rows, where J11印_Print keeps DIV 00.
    ''' </summary>
    Public Function J112印_Print() As Boolean
        Dim blnReturn As Boolean = False
        Dim strSQL As String = ""
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.J0091 as tb1_J0091"
        strSQL = strSQL & ",tb1.J0092 as tb1_J0092"
        strSQL = strSQL & ",tb1.J0101 as tb1_J0101"
        strSQL = strSQL & ",tb1.J0102 as tb1_J0102"
        strSQL = strSQL & ",tb1.J0111 as tb1_J0111"
        strSQL = strSQL & ",tb1.J0112 as tb1_J0112"
        strSQL = strSQL & ",tb1.J0114 as tb1_J0114"
        strSQL = strSQL & ",tb1.J0115 as tb1_J0115"
        strSQL = strSQL & ",tb1.J0161 as tb1_J0161"
        strSQL = strSQL & ",tb1.J0162 as tb1_J0162"
        strSQL = strSQL & ",tb1.J0221 as tb1_J0221"
        strSQL = strSQL & ",tb1.J0222 as tb1_J0222"
        strSQL = strSQL & ",tb1.J0181 as tb1_J0181"
        strSQL = strSQL & ",tb1.J0182 as tb1_J0182"
        strSQL = strSQL & ",tb1.J0184 as tb1_J0184"
        strSQL = strSQL & ",tb1.J0185 as tb1_J0185"
        strSQL = strSQL & ",tb1.J0121 as tb1_J0121"
        strSQL = strSQL & ",tb1.J0122 as tb1_J0122"
        strSQL = strSQL & ",tb1.J0301 as tb1_J0301"
        strSQL = strSQL & ",tb1.J0302 as tb1_J0302"
        strSQL = strSQL & ",tb1.J0141 as tb1_J0141"
        strSQL = strSQL & ",tb1.J0142 as tb1_J0142"
        strSQL = strSQL & ",tb1.J0144 as tb1_J0144"
        strSQL = strSQL & ",tb1.J0145 as tb1_J0145"
        strSQL = strSQL & ",tb1.J0501 as tb1_J0501"
        strSQL = strSQL & ",tb1.J0502 as tb1_J0502"
        strSQL = strSQL & ",tb1.J0511 as tb1_J0511"
        strSQL = strSQL & ",tb1.J0512 as tb1_J0512"
        strSQL = strSQL & ",tb1.J0521 as tb1_J0521"
        strSQL = strSQL & ",tb1.J0522 as tb1_J0522"
        strSQL = strSQL & ",tb1.J0524 as tb1_J0524"
        strSQL = strSQL & ",tb1.J0525 as tb1_J0525"
        strSQL = strSQL & ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"
        ' These are the same eleven labels as in J11印_Print, also taken from cm.GetWarekiR with
        ' the spaces removed.
        strSQL = strSQL & ",'" & cm.GetWarekiR(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSQL = strSQL & ",'" & cm.GetWarekiR(DateAdd("yyyy", +1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strSQL = strSQL & ",'" & cm.GetWarekiR(DateAdd("yyyy", +2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        strSQL = strSQL & ",'" & cm.GetWarekiR(DateAdd("yyyy", +3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        strSQL = strSQL & ",'" & cm.GetWarekiR(DateAdd("yyyy", +4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        strSQL = strSQL & ",'" & cm.GetWarekiR(DateAdd("yyyy", +5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        strSQL = strSQL & ",'" & cm.GetWarekiR(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL = strSQL & ",'" & cm.GetWarekiR(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL = strSQL & ",'" & cm.GetWarekiR(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        strSQL = strSQL & ",'" & cm.GetWarekiR(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        strSQL = strSQL & ",'" & cm.GetWarekiR(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
        strSQL = strSQL & ", hm1.TNM as hm1_TNM"
        strSQL = strSQL & ", hm1.HNM as hm1_HNM"
        strSQL = strSQL & ", tm1.TNM as tm1_TNM"
        strSQL = strSQL & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSQL = strSQL & ", jm1.印刷F as jm1_印刷F"
        strSQL = strSQL & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSQL = strSQL & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        strSQL = strSQL & ", gm1.GENGO as gm1_GENGO"
        strSQL = strSQL & ", gm1.SDATE as gm1_SDATE"
        strSQL = strSQL & ", gm2.GENGO as gm2_GENGO"
        strSQL = strSQL & ", gm2.SDATE as gm2_SDATE"
        strSQL = strSQL & ", gm3.GENGO as gm3_GENGO"
        strSQL = strSQL & ", gm3.SDATE as gm3_SDATE"
        ' dtstuki follows the same rule as in J11印_Print and has to exist before the gm3 join
        ' below, which formats it as yyyyMMdd.
        Dim dtstuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 _
                                  Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        strSQL = strSQL & ",'" & dtstuki & "' as stuki"

        strSQL = strSQL & " from JISY12 as tb1"
        strSQL = strSQL & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL = strSQL & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Status still comes from 状況F rows with DIV 'J'. The tb1.DIV filter does not reach this
        ' join, so the DIV 00 and DIV 01 reports read the same status rows.
        strSQL = strSQL & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        strSQL = strSQL & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL = strSQL & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL = strSQL & " left join GENGO as gm3 on gm3.SDATE <= '" & dtstuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & dtstuki.ToString("yyyyMMdd") & "'"

        ' This filter is identical to the one in J11印_Print except that tb1.DIV must be 01,
        ' written as a numeric literal.
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ &
        "'   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "" &
        "   and   ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "" &
        "   and    " & gikbn1.ToString() & " = 0)" &
        " or ( (select SEL from 保険者マスタ" &
    " where  TCD = tb1.TCD" &
    "   and   HCD = tb1.HCD" &
    ")  = 1" &
    "   and    " & gikbn1.ToString() & "= 1))" &
    "   and   tb1.HCD between 300 and 887 and tb1.DIV=01"
        strSQL = strSQL & " ORDER BY tb1.hcd "

        strSQL = strSQL & ";"

        Try
            ' The key J112印 is passed to PrintExec together with the SQL and also prefixes any
            ' wrapped error message.
            If PrintExec("J112印", strSQL) = True Then

                blnReturn = True
            End If

        Catch ex As Exception
            Throw New Exception("J112印" & ex.Message, ex)
        Finally

        End Try

        Return blnReturn
    End Function
    ''' <summary>
    ''' J21印_Print reads JISY21 instead of JISY12 and has no DIV condition, so every JISY21 row for
    ''' the chosen NENDO, TCD and insurer selection within codes 300 to 887 is returned. Its year
    ''' labels come from cm.GetWareki rather than cm.GetWarekiR. The joins, the dtstuki rule and the
    ''' error wrapping match the other two methods.
    ''' </summary>
    Public Function J21印_Print() As Boolean
        Dim blnReturn As Boolean = False
        Dim strSQL As String = ""
        strSQL = "select "
        strSQL = strSQL & " tb1.J0011 as tb1_J0011"
        strSQL = strSQL & ",tb1.J0031 as tb1_J0031"
        strSQL = strSQL & ",tb1.J0041 as tb1_J0041"
        strSQL = strSQL & ",tb1.J0051 as tb1_J0051"
        strSQL = strSQL & ",tb1.J0061 as tb1_J0061"
        strSQL = strSQL & ",tb1.J0071 as tb1_J0071"
        strSQL = strSQL & ",tb1.J0081 as tb1_J0081"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.J0012 as tb1_J0012"
        strSQL = strSQL & ",tb1.J0032 as tb1_J0032"
        strSQL = strSQL & ",tb1.J0052 as tb1_J0052"
        strSQL = strSQL & ",tb1.J0062 as tb1_J0062"
        strSQL = strSQL & ",tb1.J0072 as tb1_J0072"
        strSQL = strSQL & ",tb1.J0013 as tb1_J0013"
        strSQL = strSQL & ",tb1.J0033 as tb1_J0033"
        strSQL = strSQL & ",tb1.J0053 as tb1_J0053"
        strSQL = strSQL & ",tb1.J0063 as tb1_J0063"
        strSQL = strSQL & ",tb1.J0073 as tb1_J0073"
        strSQL = strSQL & ",tb1.J0082 as tb1_J0082"
        strSQL = strSQL & ",tb1.J0083 as tb1_J0083"
        strSQL = strSQL & ",tb1.J0042 as tb1_J0042"
        strSQL = strSQL & ",tb1.J0043 as tb1_J0043"
        strSQL = strSQL & ",tb1.J0014 as tb1_J0014"
        strSQL = strSQL & ",tb1.J0084 as tb1_J0084"
        strSQL = strSQL & ",tb1.J0034 as tb1_J0034"
        strSQL = strSQL & ",tb1.J0044 as tb1_J0044"
        strSQL = strSQL & ",tb1.J0054 as tb1_J0054"
        strSQL = strSQL & ",tb1.J0064 as tb1_J0064"
        strSQL = strSQL & ",tb1.J0074 as tb1_J0074"
        strSQL = strSQL & ",tb1.J0016 as tb1_J0016"
        strSQL = strSQL & ",tb1.J0086 as tb1_J0086"
        strSQL = strSQL & ",tb1.J0036 as tb1_J0036"
        strSQL = strSQL & ",tb1.J0046 as tb1_J0046"
        strSQL = strSQL & ",tb1.J0056 as tb1_J0056"
        strSQL = strSQL & ",tb1.J0066 as tb1_J0066"
        strSQL = strSQL & ",tb1.J0076 as tb1_J0076"

        strSQL = strSQL & ",tb1.NENDO as tb1_NENDO"

        strSQL = strSQL & ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"
        ' cm.GetWareki produces these eleven labels here, unlike the JISY12 reports. Spaces are
        ' removed the same way, and each value is the same on every row.
        strSQL = strSQL & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", +1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", +2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", +3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", +4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", +5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        strSQL = strSQL & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
        strSQL = strSQL & ", hm1.TNM as hm1_TNM"
        strSQL = strSQL & ", hm1.HNM as hm1_HNM"
        strSQL = strSQL & ", tm1.TNM as tm1_TNM"
        strSQL = strSQL & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSQL = strSQL & ", jm1.印刷F as jm1_印刷F"
        strSQL = strSQL & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSQL = strSQL & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        strSQL = strSQL & ", gm1.GENGO as gm1_GENGO"
        strSQL = strSQL & ", gm1.SDATE as gm1_SDATE"
        strSQL = strSQL & ", gm2.GENGO as gm2_GENGO"
        strSQL = strSQL & ", gm2.SDATE as gm2_SDATE"
        strSQL = strSQL & ", gm3.GENGO as gm3_GENGO"
        strSQL = strSQL & ", gm3.SDATE as gm3_SDATE"
        ' dtstuki depends on gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, not on each row's HCD, so every row of a gikbn1 = 1 run
        ' shares one stuki value and one gm3 match.
        Dim dtstuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 _
                                  Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        strSQL = strSQL & ",'" & dtstuki & "' as stuki"

        strSQL = strSQL & " from JISY21 as tb1"
        strSQL = strSQL & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL = strSQL & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        strSQL = strSQL & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        strSQL = strSQL & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL = strSQL & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL = strSQL & " left join GENGO as gm3 on gm3.SDATE <= '" & dtstuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & dtstuki.ToString("yyyyMMdd") & "'"
        ' Insurer selection is the same as in the JISY12 reports: gikbn1 0 keeps the one
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gikbn1 1 keeps every SEL = 1 insurer. The result is limited to HCD 300
        ' to 887, and no DIV test applies.
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" &
    "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "" &
    "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "" &
    "  and   " & gikbn1.ToString() & " = 0)" &
    " or ( (select SEL from 保険者マスタ" &
    " where  TCD = tb1.TCD" &
    "  and  HCD = tb1.HCD" &
    ")  = 1" &
    "  and   " & gikbn1.ToString() & "= 1))" &
    "  and  tb1.HCD between 300 and 887"
        strSQL = strSQL & " order by tb1.hcd"

        strSQL = strSQL & ";"

        Try
            If PrintExec("J21印", strSQL) = True Then

                blnReturn = True
            End If

        Catch ex As Exception
            ' The J21印 prefix shows which of the three reports failed when the wrapped exception
            ' reaches the caller.
            Throw New Exception("J21印" & ex.Message, ex)
        Finally

        End Try

        ' The result is True only when PrintExec returned True. Any exception leaves through the
        ' Catch above and never reaches this return.
        Return blnReturn
    End Function
End Class
