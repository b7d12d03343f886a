' Builds one print query for report J07011印 and hands it to PrintExec. The query is a single
' SELECT over JISY081 for the current ﾈﾝﾄﾞ and prefecture, with insurer, prefecture, status and
' era data joined in. It is assembled as text from the page's global fields. Callers must set
' gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gikbn1 first, because each is read directly
' while the string is built. The Boolean result reports whether PrintExec returned True, and any
' exception comes back wrapped with the report name.
Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

#Region " J07011 印 "

    ''' <summary>
    ''' Returns True only when PrintExec returns True. Failures are rethrown rather than turned into
    ''' False.
    ''' </summary>
    Public Function J07011印_Print() As Boolean

        Dim ret As Boolean = False
        Dim s As String = ""

        ' Every column is aliased with its table prefix (tb1_, hm1_, tm1_ and so on), so
        ' same-named columns such as TNM from both masters stay distinct in the result.
        s = "select "
        s += " tb1.NENDO as tb1_NENDO"
        s += ",tb1.TCD as tb1_TCD"
        s += ",tb1.HCD as tb1_HCD"
        s += ",tb1.J0011 as tb1_J0011"
        s += ",tb1.J0012 as tb1_J0012"
        s += ",tb1.J0013 as tb1_J0013"
        s += ",tb1.J0014 as tb1_J0014"
        s += ",tb1.J0015 as tb1_J0015"
        s += ",tb1.J0016 as tb1_J0016"
        s += ",tb1.J0017 as tb1_J0017"
        s += ",tb1.J0018 as tb1_J0018"
        s += ",tb1.J0019 as tb1_J0019"
        s += ",tb1.J0021 as tb1_J0021"
        s += ",tb1.J0022 as tb1_J0022"
        s += ",tb1.J0023 as tb1_J0023"
        s += ",tb1.J0029 as tb1_J0029"
        s += ",tb1.J0024 as tb1_J0024"
        s += ",tb1.J0025 as tb1_J0025"
        s += ",tb1.J0026 as tb1_J0026"
        s += ",tb1.J0027 as tb1_J0027"
        s += ",tb1.J0028 as tb1_J0028"
        s += ",tb1.J0031 as tb1_J0031"
        s += ",tb1.J0032 as tb1_J0032"
        s += ",tb1.J0033 as tb1_J0033"
        s += ",tb1.J0039 as tb1_J0039"
        s += ",tb1.J0034 as tb1_J0034"
        s += ",tb1.J0035 as tb1_J0035"
        s += ",tb1.J0036 as tb1_J0036"
        s += ",tb1.J0037 as tb1_J0037"
        s += ",tb1.J0038 as tb1_J0038"
        s += ",tb1.J0041 as tb1_J0041"
        s += ",tb1.J0042 as tb1_J0042"
        s += ",tb1.J0043 as tb1_J0043"
        s += ",tb1.J0049 as tb1_J0049"
        s += ",tb1.J0044 as tb1_J0044"
        s += ",tb1.J0045 as tb1_J0045"
        s += ",tb1.J0046 as tb1_J0046"
        s += ",tb1.J0047 as tb1_J0047"
        s += ",tb1.J0048 as tb1_J0048"
        s += ",tb1.J0051 as tb1_J0051"
        s += ",tb1.J0052 as tb1_J0052"
        s += ",tb1.J0053 as tb1_J0053"
        s += ",tb1.J0059 as tb1_J0059"
        s += ",tb1.J0054 as tb1_J0054"
        s += ",tb1.J0055 as tb1_J0055"
        s += ",tb1.J0056 as tb1_J0056"
        s += ",tb1.J0057 as tb1_J0057"
        s += ",tb1.J0058 as tb1_J0058"
        s += ",tb1.J0061 as tb1_J0061"
        s += ",tb1.J0062 as tb1_J0062"
        s += ",tb1.J0071 as tb1_J0071"
        s += ",tb1.J0072 as tb1_J0072"
        s += ",tb1.J0073 as tb1_J0073"
        s += ",tb1.J0075 as tb1_J0075"
        s += ",tb1.J0076 as tb1_J0076"
        s += ",tb1.J0078 as tb1_J0078"
        s += ",tb1.J0079 as tb1_J0079"
        s += ",tb1.J0081 as tb1_J0081"
        s += ",tb1.J0082 as tb1_J0082"
        s += ",tb1.J0083 as tb1_J0083"
        s += ",tb1.J0085 as tb1_J0085"
        s += ",tb1.J0086 as tb1_J0086"
        s += ",tb1.J0088 as tb1_J0088"
        s += ",tb1.J0089 as tb1_J0089"
        s += ",tb1.J0091 as tb1_J0091"
        s += ",tb1.J0092 as tb1_J0092"
        s += ",tb1.J0093 as tb1_J0093"
        s += ",tb1.J0095 as tb1_J0095"
        s += ",tb1.J0096 as tb1_J0096"
        s += ",tb1.J0098 as tb1_J0098"
        s += ",tb1.J0099 as tb1_J0099"
        s += ",tb1.J0101 as tb1_J0101"
        s += ",tb1.J0102 as tb1_J0102"
        s += ",tb1.J0103 as tb1_J0103"
        s += ",tb1.J0105 as tb1_J0105"
        s += ",tb1.J0106 as tb1_J0106"
        s += ",tb1.J0108 as tb1_J0108"
        s += ",tb1.J0109 as tb1_J0109"
        s += ",tb1.J0111 as tb1_J0111"
        s += ",tb1.J0112 as tb1_J0112"
        s += ",tb1.J0113 as tb1_J0113"
        s += ",tb1.J0115 as tb1_J0115"
        s += ",tb1.J0116 as tb1_J0116"
        s += ",tb1.J0118 as tb1_J0118"
        s += ",tb1.J0119 as tb1_J0119"
        s += ",tb1.J0121 as tb1_J0121"
        s += ",tb1.J0122 as tb1_J0122"
        s += ",tb1.J0131 as tb1_J0131"
        s += ",tb1.J0132 as tb1_J0132"
        s += ",tb1.J0133 as tb1_J0133"
        s += ",tb1.J0139 as tb1_J0139"
        s += ",tb1.J0134 as tb1_J0134"
        s += ",tb1.J0135 as tb1_J0135"
        s += ",tb1.J0136 as tb1_J0136"
        s += ",tb1.J0137 as tb1_J0137"
        s += ",tb1.J0138 as tb1_J0138"
        s += ",tb1.J0141 as tb1_J0141"
        s += ",tb1.J0142 as tb1_J0142"
        s += ",tb1.J0143 as tb1_J0143"
        s += ",tb1.J0149 as tb1_J0149"
        s += ",tb1.J0144 as tb1_J0144"
        s += ",tb1.J0145 as tb1_J0145"
        s += ",tb1.J0146 as tb1_J0146"
        s += ",tb1.J0147 as tb1_J0147"
        s += ",tb1.J0148 as tb1_J0148"
        s += ",tb1.J0151 as tb1_J0151"
        s += ",tb1.J0152 as tb1_J0152"
        s += ",tb1.J0161 as tb1_J0161"
        s += ",tb1.J0162 as tb1_J0162"
        s += ",tb1.J0163 as tb1_J0163"
        s += ",tb1.J0165 as tb1_J0165"
        s += ",tb1.J0166 as tb1_J0166"
        s += ",tb1.J0167 as tb1_J0167"
        s += ",tb1.J0168 as tb1_J0168"
        s += ",tb1.J0169 as tb1_J0169"
        s += ",tb1.J0171 as tb1_J0171"
        s += ",tb1.J0172 as tb1_J0172"
        s += ",tb1.J0173 as tb1_J0173"
        s += ",tb1.J0175 as tb1_J0175"
        s += ",tb1.J0176 as tb1_J0176"
        s += ",tb1.J0177 as tb1_J0177"
        s += ",tb1.J0178 as tb1_J0178"
        s += ",tb1.J0179 as tb1_J0179"
        s += ",tb1.J0181 as tb1_J0181"
        s += ",tb1.J0182 as tb1_J0182"
        s += ",tb1.J0191 as tb1_J0191"
        s += ",tb1.J0192 as tb1_J0192"
        s += ",tb1.J0193 as tb1_J0193"
        ' J0001, J0063 and J0123 are appended after the rest, so the result's column order does
        ' not follow the column numbers.
        s += ",tb1.J0001 as tb1_J0001"
        s += ",tb1.J0063 as tb1_J0063"
        s += ",tb1.J0123 as tb1_J0123"
        s += ", hm1.TNM as hm1_TNM"
        s += ", hm1.HNM as hm1_HNM"
        s += ", tm1.TNM as tm1_TNM"
        ' Uses the insurer's old code when it is greater than 0, else the current code,
        ' zero-padded to three digits: oldhcd 0 with hcd 7 gives '007'.
        s += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        s += ", jm1.印刷F as jm1_印刷F"
        s += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' Check time is returned as HH24:MI:SS text, not as a time value.
        s += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        s += ", gm1.GENGO as gm1_GENGO"
        s += ", gm1.SDATE as gm1_SDATE"
        s += ", gm2.GENGO as gm2_GENGO"
        s += ", gm2.SDATE as gm2_SDATE"
        s += ", gm3.GENGO as gm3_GENGO"
        s += ", gm3.SDATE as gm3_SDATE"
        ' And binds tighter than Or, so the test reads (1 to 299) or 0 or 999. Those codes step
        ' back three months from gﾈﾝｹﾞﾂ and all other codes step back two. With gﾈﾝｹﾞﾂ in month 6,
        ' code 150 gives month 3 and code 300 gives month 4. IIf evaluates both DateAdd calls
        ' either way.
        Dim wkdate3 As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' wkdate3 is embedded as a literal in the default Date-to-string form, which follows the
        ' current culture, unlike the yyyyMMdd text used in the era joins.
        s += ",'" & wkdate3 & "' as stuki"
        s += " from JISY081 as tb1"
        s += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        s += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column collapses identical status rows into one, and only DIV
        ' 'J' rows join. Several differing status rows for one NENDO/TCD/HCD would still repeat
        ' the tb1 row.
        s += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' Each GENGO join picks the era row whose SDATE to EDATE range contains its date, compared
        ' as yyyyMMdd strings: gm1 for gﾈﾝﾄﾞ, gm2 for gﾈﾝｹﾞﾂ and gm3 for wkdate3. When no range
        ' matches, the left join keeps the row with null era columns.
        s += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        s += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        s += " left join GENGO as gm3 on gm3.SDATE <= '" & wkdate3.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & wkdate3.ToString("yyyyMMdd") & "'"
        ' With gikbn1 = 0, only the single insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is selected. With gikbn1 = 1,
        ' every insurer whose master row has SEL = 1 is taken instead. In both cases only HCD 1 to
        ' 887 pass, and the SEL subquery must yield at most one row per TCD/HCD.
        s += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and  " & "((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))" & " " & " and  tb1.HCD between 001 and 887"
        ' Rows come out in insurer-code order.
        s += " order by tb1.hcd"
        s += ";"

        Try

            '印刷用ＳＥＬＥＣＴ
            If PrintExec("J07011印", s) = True Then
                ret = True
            End If

        Catch ex As Exception
            ' Prefixes the report name to the message and keeps the original exception as the
            ' inner exception, so callers can see which report failed.
            Throw New Exception("J07011印" & ex.Message, ex)
        End Try

        Return (ret)
    End Function

#End Region

End Class
