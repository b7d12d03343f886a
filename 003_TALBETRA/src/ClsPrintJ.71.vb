' Builds one SQL query for the report "J060114Z印" and hands it to PrintExec, which takes the
' report name and the SQL text. The query reads rows from JISY07011 for the year, prefecture and
' insurer held in the g-prefixed values. It joins insurer, prefecture, status and GENGO tables
' onto those rows and adds computed columns as literals. Any failure is rethrown with the report
' name at the front of the message.
Option Explicit On
Option Infer Off

Imports System.Data.OleDb
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Web

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page


    Public Function J060114Z印_Print() As Boolean
        ' The function returns True only when PrintExec returns True. A False result from
        ' PrintExec leaves this default in place.
        J060114Z印_Print = False

        Dim strSQL As String = ""

        strSQL = "select "
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.J2201 as tb1_J2201"
        strSQL += ",tb1.J2205 as tb1_J2205"
        strSQL += ",tb1.J2501 as tb1_J2501"
        strSQL += ",tb1.J2505 as tb1_J2505"
        strSQL += ",tb1.J2801 as tb1_J2801"
        strSQL += ",tb1.J2805 as tb1_J2805"

        strSQL += ",tb1.J204001 as tb1_J204001"
        strSQL += ",tb1.J204002 as tb1_J204002"
        strSQL += ",tb1.J204003 as tb1_J204003"
        strSQL += ",tb1.J204004 as tb1_J204004"
        strSQL += ",tb1.J204005 as tb1_J204005"
        strSQL += ",tb1.J204006 as tb1_J204006"
        strSQL += ",tb1.J204007 as tb1_J204007"
        strSQL += ",tb1.J204008 as tb1_J204008"
        strSQL += ",tb1.J204009 as tb1_J204009"

        strSQL += ",tb1.J204101 as tb1_J204101"
        strSQL += ",tb1.J204102 as tb1_J204102"
        strSQL += ",tb1.J204103 as tb1_J204103"
        strSQL += ",tb1.J204104 as tb1_J204104"
        strSQL += ",tb1.J204105 as tb1_J204105"
        strSQL += ",tb1.J204106 as tb1_J204106"
        strSQL += ",tb1.J204107 as tb1_J204107"
        strSQL += ",tb1.J204108 as tb1_J204108"
        strSQL += ",tb1.J204109 as tb1_J204109"

        strSQL += ",tb1.J204401 as tb1_J204401"
        strSQL += ",tb1.J204402 as tb1_J204402"
        strSQL += ",tb1.J204403 as tb1_J204403"
        strSQL += ",tb1.J204404 as tb1_J204404"
        strSQL += ",tb1.J204405 as tb1_J204405"
        strSQL += ",tb1.J204406 as tb1_J204406"
        strSQL += ",tb1.J204407 as tb1_J204407"
        strSQL += ",tb1.J204408 as tb1_J204408"
        strSQL += ",tb1.J204409 as tb1_J204409"

        strSQL += ",tb1.J204501 as tb1_J204501"
        strSQL += ",tb1.J204502 as tb1_J204502"
        strSQL += ",tb1.J204503 as tb1_J204503"
        strSQL += ",tb1.J204504 as tb1_J204504"
        strSQL += ",tb1.J204505 as tb1_J204505"
        strSQL += ",tb1.J204506 as tb1_J204506"
        strSQL += ",tb1.J204507 as tb1_J204507"
        strSQL += ",tb1.J204508 as tb1_J204508"
        strSQL += ",tb1.J204509 as tb1_J204509"

        strSQL += ",tb1.J234101 as tb1_J234101"
        strSQL += ",tb1.J234102 as tb1_J234102"
        strSQL += ",tb1.J234103 as tb1_J234103"
        strSQL += ",tb1.J234104 as tb1_J234104"
        strSQL += ",tb1.J234105 as tb1_J234105"
        strSQL += ",tb1.J234106 as tb1_J234106"
        strSQL += ",tb1.J234107 as tb1_J234107"
        strSQL += ",tb1.J234108 as tb1_J234108"
        strSQL += ",tb1.J234109 as tb1_J234109"

        strSQL += ",tb1.J234501 as tb1_J234501"
        strSQL += ",tb1.J234502 as tb1_J234502"
        strSQL += ",tb1.J234503 as tb1_J234503"
        strSQL += ",tb1.J234504 as tb1_J234504"
        strSQL += ",tb1.J234505 as tb1_J234505"
        strSQL += ",tb1.J234506 as tb1_J234506"
        strSQL += ",tb1.J234507 as tb1_J234507"
        strSQL += ",tb1.J234508 as tb1_J234508"
        strSQL += ",tb1.J234509 as tb1_J234509"

        strSQL += ",tb1.J264101 as tb1_J264101"
        strSQL += ",tb1.J264102 as tb1_J264102"
        strSQL += ",tb1.J264103 as tb1_J264103"
        strSQL += ",tb1.J264104 as tb1_J264104"
        strSQL += ",tb1.J264105 as tb1_J264105"
        strSQL += ",tb1.J264106 as tb1_J264106"
        strSQL += ",tb1.J264107 as tb1_J264107"
        strSQL += ",tb1.J264108 as tb1_J264108"
        strSQL += ",tb1.J264109 as tb1_J264109"

        strSQL += ",tb1.J264501 as tb1_J264501"
        strSQL += ",tb1.J264502 as tb1_J264502"
        strSQL += ",tb1.J264503 as tb1_J264503"
        strSQL += ",tb1.J264504 as tb1_J264504"
        strSQL += ",tb1.J264505 as tb1_J264505"
        strSQL += ",tb1.J264506 as tb1_J264506"
        strSQL += ",tb1.J264507 as tb1_J264507"
        strSQL += ",tb1.J264508 as tb1_J264508"
        strSQL += ",tb1.J264509 as tb1_J264509"

        ' This correlated subquery returns the insurer master name for each row's TCD and HCD. It
        ' yields null when no master row matches.
        strSQL += ",(select HNM from 保険者マスタ where " _
                        & " TCD=tb1.TCD " _
                        & " and " _
                        & " HCD=tb1.HCD" _
                        & ") as HNAME"

        ' Each of these eleven columns is text from GetWarekiR, with spaces removed, for the year
        ' gﾈﾝﾄﾞ moved by 0, +1 to +5 or -1 to -5 years. The text is built in VB and placed in the
        ' SQL as a quoted literal, so every result row carries the same labels.
        strSQL += ",'" & cm.GetWarekiR(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strSQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        strSQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        strSQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        strSQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        strSQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        strSQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        strSQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        strSQL += ", hm1.TNM as hm1_TNM"
        strSQL += ", hm1.HNM as hm1_HNM"
        strSQL += ", tm1.TNM as tm1_TNM"
        ' The code is zero-padded to three digits. For example, oldhcd 45 gives "045". When oldhcd
        ' is not positive, hcd is used instead. When hm1 has no match, the result is null.
        strSQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        strSQL += ", jm1.印刷F as jm1_印刷F"
        strSQL += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSQL += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        strSQL += ", gm1.GENGO as gm1_GENGO"
        strSQL += ", gm1.SDATE as gm1_SDATE"
        strSQL += ", gm2.GENGO as gm2_GENGO"
        strSQL += ", gm2.SDATE as gm2_SDATE"
        strSQL += ", gm3.GENGO as gm3_GENGO"
        strSQL += ", gm3.SDATE as gm3_SDATE"

        ' And binds tighter than Or, so the test reads (1 to 299) Or 0 Or 999. Those insurer
        ' numbers go back three months from gﾈﾝｹﾞﾂ, and all others go back two. For example,
        ' gﾈﾝｹﾞﾂ 2024-06-01 with insurer 100 gives 2024-03-01, while insurer 400 gives 2024-04-01.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        ' stuki is joined into the SQL through VB's implicit Date-to-String conversion. The
        ' literal therefore takes the format of the current culture.
        strSQL += ",'" & stuki & "' as stuki"

        strSQL += " from JISY07011 as tb1"

        strSQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column turns repeated identical 状況F rows into one. Only DIV
        ' 'J' rows join. Several different rows for the same NENDO, TCD and HCD would still repeat
        ' the tb1 row.
        strSQL += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' Each GENGO join picks the row whose SDATE to EDATE range covers one date, written as
        ' yyyyMMdd text. The dates are gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and stuki, in that order. Fixed-width
        ' yyyyMMdd strings sort in date order, so the text comparison works as a date comparison.
        ' When no range covers the date, the gm columns are null.
        strSQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' gikbn1 picks the insurer filter. With 0, only HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is kept. With 1,
        ' every insurer whose master SEL is 1 is kept. Both cases are further limited to HCD 300
        ' to 887 and DIV 13. For example, gikbn1 0 with insurer 100 returns no rows.
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                        & "  and " _
                        & "  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " _
                        & "  and " _
                        & " " _
                        & " (" _
                        & "(tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " _
                        & "  and  " _
                        & "  " & gikbn1.ToString() & " = 0)" _
                        & " or " _
                        & "( " _
                        & "(select SEL from 保険者マスタ where " _
                        & " TCD = tb1.TCD " _
                        & "  and " _
                        & "  HCD = tb1.HCD" _
                        & ")  = 1 " _
                        & "  and " _
                        & "   " & gikbn1.ToString() & "= 1" _
                        & ")" _
                        & ")" _
                        & "   and " _
                        & "  tb1.HCD between 300 and 887 " _
                        & "  and " _
                        & "   tb1.DIV = 13"
        ' Sorting by hcd makes the rows reach PrintExec in ascending insurer order.
        strSQL += " ORDER BY tb1.hcd "
        strSQL += ";"

        Try
            If PrintExec("J060114Z印", strSQL) Then
                J060114Z印_Print = True
            End If

        Catch ex As System.Exception
            ' The report name is prefixed to the message. The original exception is kept as the
            ' inner exception.
            Throw New System.Exception(("J060114Z印" & ex.Message), ex)
        End Try
    End Function

End Class
