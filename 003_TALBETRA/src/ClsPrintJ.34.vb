' Builds and runs the SQL behind the J07033印 print instruction, then reports whether printing
' succeeded. The query reads JISY0932 rows for one fiscal year and prefecture, covering the
' existing-account (J2), new-account (J3) and insurer (J1) column groups. It adds insurer and
' prefecture names, the grouped 状況F entries for division 'J', and three GENGO era rows. The era
' rows are matched to the fiscal year, the target month, and a start month derived from the
' insurer number. The finished statement goes to PrintExec, and its Boolean result becomes this
' function's return value.
Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

#Region "印刷処理"

    ''' <summary>
    ''' J07033　印刷指示
    ''' </summary>
    Public Function J07033印_Print() As Boolean
        ' Stays False unless PrintExec returns True, so an unsuccessful print returns False rather
        ' than throwing.
        Dim sp As Boolean = False
        Dim s As String = ""
        s = "select "
        'J2)既存口座情報
        s = s & " tb1.NENDO as tb1_NENDO" 'Ver2.0.0.2
        s = s & ",tb1.TCD as tb1_TCD" 'Ver2.0.0.2
        s = s & ",tb1.HCD as tb1_HCD" 'Ver2.0.0.2
        s = s & ",tb1.J0011 as tb1_J0011" 'Ver2.0.0.2
        s = s & ",tb1.J0012 as tb1_J0012" 'Ver2.0.0.2
        s = s & ",tb1.J0013 as tb1_J0013" 'Ver2.0.0.2
        s = s & ",tb1.J0015 as tb1_J0015" 'Ver2.0.0.2
        s = s & ",tb1.J0016 as tb1_J0016" 'Ver2.0.0.2
        s = s & ",tb1.J0017 as tb1_J0017" 'Ver2.0.0.2
        s = s & ",tb1.J0018 as tb1_J0018" 'Ver2.0.0.2
        s = s & ",tb1.J0019 as tb1_J0019" 'Ver2.0.0.2
        s = s & ",tb1.J0021 as tb1_J0021" 'Ver2.0.0.2
        s = s & ",tb1.J0022 as tb1_J0022" 'Ver2.0.0.2
        s = s & ",tb1.J0023 as tb1_J0023" 'Ver2.0.0.2
        s = s & ",tb1.J0029 as tb1_J0029" 'Ver2.0.0.2
        s = s & ",tb1.J0025 as tb1_J0025" 'Ver2.0.0.2
        s = s & ",tb1.J0026 as tb1_J0026" 'Ver2.0.0.2
        s = s & ",tb1.J0027 as tb1_J0027" 'Ver2.0.0.2
        s = s & ",tb1.J0028 as tb1_J0028" 'Ver2.0.0.2
        s = s & ",tb1.J0031 as tb1_J0031" 'Ver2.0.0.2
        s = s & ",tb1.J0032 as tb1_J0032" 'Ver2.0.0.2
        s = s & ",tb1.J0033 as tb1_J0033" 'Ver2.0.0.2
        s = s & ",tb1.J0039 as tb1_J0039" 'Ver2.0.0.2
        s = s & ",tb1.J0035 as tb1_J0035" 'Ver2.0.0.2
        s = s & ",tb1.J0036 as tb1_J0036" 'Ver2.0.0.2
        s = s & ",tb1.J0037 as tb1_J0037" 'Ver2.0.0.2
        s = s & ",tb1.J0038 as tb1_J0038" 'Ver2.0.0.2
        s = s & ",tb1.J0041 as tb1_J0041" 'Ver2.0.0.2
        s = s & ",tb1.J0042 as tb1_J0042" 'Ver2.0.0.2
        s = s & ",tb1.J0043 as tb1_J0043" 'Ver2.0.0.2
        s = s & ",tb1.J0049 as tb1_J0049" 'Ver2.0.0.2
        s = s & ",tb1.J0045 as tb1_J0045" 'Ver2.0.0.2
        s = s & ",tb1.J0046 as tb1_J0046" 'Ver2.0.0.2
        s = s & ",tb1.J0047 as tb1_J0047" 'Ver2.0.0.2
        s = s & ",tb1.J0048 as tb1_J0048" 'Ver2.0.0.2
        s = s & ",tb1.J0051 as tb1_J0051" 'Ver2.0.0.2
        s = s & ",tb1.J0052 as tb1_J0052" 'Ver2.0.0.2
        s = s & ",tb1.J0053 as tb1_J0053" 'Ver2.0.0.2
        s = s & ",tb1.J0059 as tb1_J0059" 'Ver2.0.0.2
        s = s & ",tb1.J0055 as tb1_J0055" 'Ver2.0.0.2
        s = s & ",tb1.J0056 as tb1_J0056" 'Ver2.0.0.2
        s = s & ",tb1.J0057 as tb1_J0057" 'Ver2.0.0.2
        s = s & ",tb1.J0058 as tb1_J0058" 'Ver2.0.0.2
        s = s & ",tb1.J0061 as tb1_J0061" 'Ver2.0.0.2
        s = s & ",tb1.J0062 as tb1_J0062" 'Ver2.0.0.2
        s = s & ",tb1.J0071 as tb1_J0071" 'Ver2.0.0.2
        s = s & ",tb1.J0072 as tb1_J0072" 'Ver2.0.0.2
        s = s & ",tb1.J0073 as tb1_J0073" 'Ver2.0.0.2
        s = s & ",tb1.J0075 as tb1_J0075" 'Ver2.0.0.2
        s = s & ",tb1.J0076 as tb1_J0076" 'Ver2.0.0.2
        s = s & ",tb1.J0078 as tb1_J0078" 'Ver2.0.0.2
        s = s & ",tb1.J0079 as tb1_J0079" 'Ver2.0.0.2
        s = s & ",tb1.J0081 as tb1_J0081" 'Ver2.0.0.2
        s = s & ",tb1.J0082 as tb1_J0082" 'Ver2.0.0.2
        s = s & ",tb1.J0083 as tb1_J0083" 'Ver2.0.0.2
        s = s & ",tb1.J0085 as tb1_J0085" 'Ver2.0.0.2
        s = s & ",tb1.J0086 as tb1_J0086" 'Ver2.0.0.2
        s = s & ",tb1.J0088 as tb1_J0088" 'Ver2.0.0.2
        s = s & ",tb1.J0089 as tb1_J0089" 'Ver2.0.0.2
        s = s & ",tb1.J0091 as tb1_J0091" 'Ver2.0.0.2
        s = s & ",tb1.J0092 as tb1_J0092" 'Ver2.0.0.2
        s = s & ",tb1.J0093 as tb1_J0093" 'Ver2.0.0.2
        s = s & ",tb1.J0095 as tb1_J0095" 'Ver2.0.0.2
        s = s & ",tb1.J0096 as tb1_J0096" 'Ver2.0.0.2
        s = s & ",tb1.J0098 as tb1_J0098" 'Ver2.0.0.2
        s = s & ",tb1.J0099 as tb1_J0099" 'Ver2.0.0.2
        s = s & ",tb1.J0101 as tb1_J0101" 'Ver2.0.0.2
        s = s & ",tb1.J0102 as tb1_J0102" 'Ver2.0.0.2
        s = s & ",tb1.J0103 as tb1_J0103" 'Ver2.0.0.2
        s = s & ",tb1.J0105 as tb1_J0105" 'Ver2.0.0.2
        s = s & ",tb1.J0106 as tb1_J0106" 'Ver2.0.0.2
        s = s & ",tb1.J0108 as tb1_J0108" 'Ver2.0.0.2
        s = s & ",tb1.J0109 as tb1_J0109" 'Ver2.0.0.2
        s = s & ",tb1.J0111 as tb1_J0111" 'Ver2.0.0.2
        s = s & ",tb1.J0112 as tb1_J0112" 'Ver2.0.0.2
        s = s & ",tb1.J0113 as tb1_J0113" 'Ver2.0.0.2
        s = s & ",tb1.J0115 as tb1_J0115" 'Ver2.0.0.2
        s = s & ",tb1.J0116 as tb1_J0116" 'Ver2.0.0.2
        s = s & ",tb1.J0118 as tb1_J0118" 'Ver2.0.0.2
        s = s & ",tb1.J0119 as tb1_J0119" 'Ver2.0.0.2
        s = s & ",tb1.J0121 as tb1_J0121" 'Ver2.0.0.2
        s = s & ",tb1.J0122 as tb1_J0122" 'Ver2.0.0.2
        'J3)新規口座情報
        s = s & ",tb1.J0131 as tb1_J0131" 'Ver2.0.0.2
        ' Same aliasing pattern for the J3 new-account columns; adding a column here needs only
        ' one more concatenated line in the same form.
        s = s & ",tb1.J0132 as tb1_J0132" 'Ver2.0.0.2
        s = s & ",tb1.J0133 as tb1_J0133" 'Ver2.0.0.2
        s = s & ",tb1.J0139 as tb1_J0139" 'Ver2.0.0.2
        s = s & ",tb1.J0135 as tb1_J0135" 'Ver2.0.0.2
        s = s & ",tb1.J0136 as tb1_J0136" 'Ver2.0.0.2
        s = s & ",tb1.J0137 as tb1_J0137" 'Ver2.0.0.2
        s = s & ",tb1.J0138 as tb1_J0138" 'Ver2.0.0.2
        s = s & ",tb1.J0141 as tb1_J0141" 'Ver2.0.0.2
        s = s & ",tb1.J0142 as tb1_J0142" 'Ver2.0.0.2
        s = s & ",tb1.J0143 as tb1_J0143" 'Ver2.0.0.2
        s = s & ",tb1.J0149 as tb1_J0149" 'Ver2.0.0.2
        s = s & ",tb1.J0145 as tb1_J0145" 'Ver2.0.0.2
        s = s & ",tb1.J0146 as tb1_J0146" 'Ver2.0.0.2
        s = s & ",tb1.J0147 as tb1_J0147" 'Ver2.0.0.2
        s = s & ",tb1.J0148 as tb1_J0148" 'Ver2.0.0.2
        s = s & ",tb1.J0151 as tb1_J0151" 'Ver2.0.0.2
        s = s & ",tb1.J0152 as tb1_J0152" 'Ver2.0.0.2
        s = s & ",tb1.J0161 as tb1_J0161" 'Ver2.0.0.2
        s = s & ",tb1.J0162 as tb1_J0162" 'Ver2.0.0.2
        s = s & ",tb1.J0163 as tb1_J0163" 'Ver2.0.0.2
        s = s & ",tb1.J0165 as tb1_J0165" 'Ver2.0.0.2
        s = s & ",tb1.J0166 as tb1_J0166" 'Ver2.0.0.2
        s = s & ",tb1.J0167 as tb1_J0167" 'Ver2.0.0.2
        s = s & ",tb1.J0168 as tb1_J0168" 'Ver2.0.0.2
        s = s & ",tb1.J0169 as tb1_J0169" 'Ver2.0.0.2
        s = s & ",tb1.J0171 as tb1_J0171" 'Ver2.0.0.2
        s = s & ",tb1.J0172 as tb1_J0172" 'Ver2.0.0.2
        s = s & ",tb1.J0173 as tb1_J0173" 'Ver2.0.0.2
        s = s & ",tb1.J0175 as tb1_J0175" 'Ver2.0.0.2
        s = s & ",tb1.J0176 as tb1_J0176" 'Ver2.0.0.2
        s = s & ",tb1.J0177 as tb1_J0177" 'Ver2.0.0.2
        s = s & ",tb1.J0178 as tb1_J0178" 'Ver2.0.0.2
        s = s & ",tb1.J0179 as tb1_J0179" 'Ver2.0.0.2
        s = s & ",tb1.J0181 as tb1_J0181" 'Ver2.0.0.2
        s = s & ",tb1.J0182 as tb1_J0182" 'Ver2.0.0.2
        s = s & ",tb1.J0191 as tb1_J0191" 'Ver2.0.0.2
        s = s & ",tb1.J0192 as tb1_J0192" 'Ver2.0.0.2
        s = s & ",tb1.J0193 as tb1_J0193" 'Ver2.0.0.2
        'J1)保険者情報
        s = s & ",tb1.J0001 as tb1_J0001" 'Ver2.0.0.2
        '保険者マスタ
        s = s & ",  hm1.TNM as hm1_TNM" 'Ver2.0.0.2
        ' hm1 and tm1 both expose a TNM column, so the prefixed aliases are what keep hm1_TNM and
        ' tm1_TNM apart in the result.
        s = s & ", hm1.HNM as hm1_HNM" 'Ver2.0.0.2
        '都道府県マスタ
        s = s & ", tm1.TNM as tm1_TNM" 'Ver2.0.0.2
        ' Prefers oldhcd when it is positive, otherwise hcd, and zero-pads to three digits with
        ' FM000; for example, oldhcd 0 and hcd 7 yields "007", while oldhcd 12 yields "012".
        s = s & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd" 'Ver2.0.0.2
        '状況F1
        s = s & ", jm1.印刷F as jm1_印刷F" 'Ver2.0.0.2
        s = s & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付" 'Ver2.0.0.2
        ' Returns the check time as HH24:MI:SS text rather than a time value.
        s = s & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間" 'Ver2.0.0.2
        '元号マスタ
        s = s & ", gm1.GENGO as gm1_GENGO" 'Ver2.0.0.2
        ' gm1, gm2 and gm3 each return the GENGO row whose SDATE to EDATE range contains gﾈﾝﾄﾞ,
        ' gﾈﾝｹﾞﾂ and stuki respectively, via the joins further down.
        s = s & ", gm1.SDATE as gm1_SDATE" 'Ver2.0.0.2

        s = s & ", gm2.GENGO as gm2_GENGO" 'Ver2.0.0.2
        s = s & ", gm2.SDATE as gm2_SDATE" 'Ver2.0.0.2

        s = s & ", gm3.GENGO as gm3_GENGO" 'Ver2.0.0.2
        s = s & ", gm3.SDATE as gm3_SDATE" 'Ver2.0.0.2

        Dim stuki As Date
        ' VB's And binds tighter than Or, so the test reads (1 to 299) Or 0 Or 999; those numbers
        ' step back three months, others two. For example, with gﾈﾝｹﾞﾂ = 2020-06-01, number 5
        ' gives 2020-03-01 and number 300 gives 2020-04-01.
        stuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, _
                        DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        ' stuki is emitted as a constant column, so every returned row carries the same value.
        s = s & ",'" & stuki & "' as stuki" '← Ver2.0.0.3以前

        ' All other joins are left joins, so a missing master, status or era row yields nulls
        ' instead of dropping the JISY0932 row.
        s = s & " from JISY0932 as tb1" 'Ver2.0.0.2
        '保険者マスタ
        s = s & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD" 'Ver2.0.0.2
        ' The 状況F subquery groups by every column it selects, which only collapses identical rows;
        ' entries differing in any column still repeat the matching tb1 row.
        s = s & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD" 'Ver2.0.0.2
        '状況F1
        s = s & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        '元号マスタ
        s = s & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'" 'Ver2.0.0.2
        ' Dates are compared as yyyyMMdd text, which orders the same way as the dates themselves.
        s = s & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'" 'Ver2.0.0.2
        s = s & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'" 'Ver2.0.0.2

        ' When gikbn1 is 0, only the single insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is selected; when it is 1, every
        ' insurer in the prefecture whose master SEL is 1 is selected instead. Either way, HCD
        ' must lie between 1 and 299. Any other gikbn1 value matches no rows.
        s = s & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and " & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " & " and  " & " " & gikbn1.ToString() & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 " & " and  " & " " & gikbn1.ToString() & "= 1)) " & " and " & " tb1.HCD between 001 and 299" 'Ver2.0.0.2
        ' Sorting by insurer code fixes the order in which records reach the print routine.
        s = s & " order by tb1.hcd"
        s = s & ";"

        Try
            ' PrintExec receives the report identifier together with the finished SQL text and
            ' decides the outcome.
            If PrintExec("J07033印", s) Then sp = True
        Catch ex As Exception
            ' The rethrown message is prefixed with the report identifier, and the original
            ' exception is kept as the inner exception for diagnosis.
            Throw New Exception("J07033印" & ex.Message, ex)
        Finally
        End Try
        ' Reached only when PrintExec did not throw.
        Return sp
    End Function

#End Region

End Class
