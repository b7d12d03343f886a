' Builds one SQL query for the report named "J07022印" and hands it to PrintExec, reporting success
' as a Boolean. The query reads the J-columns of JISY0812A for one fiscal year and prefecture and
' left-joins the 保険者 names, the prefecture name, the 状況F print/check status and three GENGO era
' rows. Filter and date values come from shared page fields (gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gikbn1), so these must be set before the call. Any failure during printing is
' rethrown with the report name prefixed.
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Web.UI.WebControls
Imports System.Web.UI

Imports Microsoft.Reporting.WebForms
Imports System.Web
Imports System.Drawing.Printing
Imports System.Security.Permissions
Imports System.Drawing.Imaging

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    Public Function J07022印_Print() As Boolean
        ' The result starts as False, so every path that does not reach the success branch below
        ' returns False.
        J07022印_Print = False

        'ワーク初期化	

        Dim Sqlstr As String = ""

        'データセット作成
        Sqlstr = "select "
        ' Each column gets a tb1_ alias, and the joined tables use hm1_, tm1_, jm1_ and gm1_ to
        ' gm3_, so that same-named columns such as TCD, HCD and TNM from different tables stay
        ' distinct in the result.
        Sqlstr &= " tb1.NENDO as tb1_NENDO"
        Sqlstr &= ",tb1.TCD as tb1_TCD"
        Sqlstr &= ",tb1.HCD as tb1_HCD"
        Sqlstr &= ",tb1.J0011 as tb1_J0011"
        Sqlstr &= ",tb1.J0012 as tb1_J0012"
        Sqlstr &= ",tb1.J0013 as tb1_J0013"
        Sqlstr &= ",tb1.J0015 as tb1_J0015"
        Sqlstr &= ",tb1.J0016 as tb1_J0016"
        Sqlstr &= ",tb1.J0017 as tb1_J0017"
        Sqlstr &= ",tb1.J0018 as tb1_J0018"
        Sqlstr &= ",tb1.J0019 as tb1_J0019"
        Sqlstr &= ",tb1.J0021 as tb1_J0021"
        Sqlstr &= ",tb1.J0022 as tb1_J0022"
        Sqlstr &= ",tb1.J0023 as tb1_J0023"
        Sqlstr &= ",tb1.J0029 as tb1_J0029"
        Sqlstr &= ",tb1.J0025 as tb1_J0025"
        Sqlstr &= ",tb1.J0026 as tb1_J0026"
        Sqlstr &= ",tb1.J0027 as tb1_J0027"
        Sqlstr &= ",tb1.J0028 as tb1_J0028"
        Sqlstr &= ",tb1.J0031 as tb1_J0031"
        Sqlstr &= ",tb1.J0032 as tb1_J0032"
        Sqlstr &= ",tb1.J0033 as tb1_J0033"
        Sqlstr &= ",tb1.J0039 as tb1_J0039"
        Sqlstr &= ",tb1.J0035 as tb1_J0035"
        Sqlstr &= ",tb1.J0036 as tb1_J0036"
        Sqlstr &= ",tb1.J0037 as tb1_J0037"
        Sqlstr &= ",tb1.J0038 as tb1_J0038"
        Sqlstr &= ",tb1.J0041 as tb1_J0041"
        Sqlstr &= ",tb1.J0042 as tb1_J0042"
        Sqlstr &= ",tb1.J0043 as tb1_J0043"
        Sqlstr &= ",tb1.J0049 as tb1_J0049"
        Sqlstr &= ",tb1.J0045 as tb1_J0045"
        Sqlstr &= ",tb1.J0046 as tb1_J0046"
        Sqlstr &= ",tb1.J0047 as tb1_J0047"
        Sqlstr &= ",tb1.J0048 as tb1_J0048"
        Sqlstr &= ",tb1.J0051 as tb1_J0051"
        Sqlstr &= ",tb1.J0052 as tb1_J0052"
        Sqlstr &= ",tb1.J0053 as tb1_J0053"
        Sqlstr &= ",tb1.J0059 as tb1_J0059"
        Sqlstr &= ",tb1.J0055 as tb1_J0055"
        Sqlstr &= ",tb1.J0056 as tb1_J0056"
        Sqlstr &= ",tb1.J0057 as tb1_J0057"
        Sqlstr &= ",tb1.J0058 as tb1_J0058"
        Sqlstr &= ",tb1.J0061 as tb1_J0061"
        Sqlstr &= ",tb1.J0062 as tb1_J0062"

        Sqlstr &= ",tb1.J0071 as tb1_J0071"
        Sqlstr &= ",tb1.J0072 as tb1_J0072"
        Sqlstr &= ",tb1.J0073 as tb1_J0073"
        Sqlstr &= ",tb1.J0075 as tb1_J0075"
        Sqlstr &= ",tb1.J0076 as tb1_J0076"
        Sqlstr &= ",tb1.J0078 as tb1_J0078"
        Sqlstr &= ",tb1.J0079 as tb1_J0079"
        Sqlstr &= ",tb1.J0081 as tb1_J0081"
        Sqlstr &= ",tb1.J0082 as tb1_J0082"
        Sqlstr &= ",tb1.J0083 as tb1_J0083"
        Sqlstr &= ",tb1.J0085 as tb1_J0085"
        Sqlstr &= ",tb1.J0086 as tb1_J0086"
        Sqlstr &= ",tb1.J0088 as tb1_J0088"
        Sqlstr &= ",tb1.J0089 as tb1_J0089"
        Sqlstr &= ",tb1.J0091 as tb1_J0091"
        Sqlstr &= ",tb1.J0092 as tb1_J0092"
        Sqlstr &= ",tb1.J0093 as tb1_J0093"
        Sqlstr &= ",tb1.J0095 as tb1_J0095"
        Sqlstr &= ",tb1.J0096 as tb1_J0096"
        Sqlstr &= ",tb1.J0098 as tb1_J0098"
        Sqlstr &= ",tb1.J0099 as tb1_J0099"
        Sqlstr &= ",tb1.J0101 as tb1_J0101"
        Sqlstr &= ",tb1.J0102 as tb1_J0102"
        Sqlstr &= ",tb1.J0103 as tb1_J0103"
        Sqlstr &= ",tb1.J0105 as tb1_J0105"
        Sqlstr &= ",tb1.J0106 as tb1_J0106"
        Sqlstr &= ",tb1.J0108 as tb1_J0108"
        Sqlstr &= ",tb1.J0109 as tb1_J0109"
        Sqlstr &= ",tb1.J0111 as tb1_J0111"
        Sqlstr &= ",tb1.J0112 as tb1_J0112"
        Sqlstr &= ",tb1.J0113 as tb1_J0113"
        Sqlstr &= ",tb1.J0115 as tb1_J0115"
        Sqlstr &= ",tb1.J0116 as tb1_J0116"
        Sqlstr &= ",tb1.J0118 as tb1_J0118"
        Sqlstr &= ",tb1.J0119 as tb1_J0119"
        Sqlstr &= ",tb1.J0121 as tb1_J0121"
        Sqlstr &= ",tb1.J0122 as tb1_J0122"
        Sqlstr &= ",tb1.J0131 as tb1_J0131"
        Sqlstr &= ",tb1.J0132 as tb1_J0132"
        Sqlstr &= ",tb1.J0133 as tb1_J0133"
        Sqlstr &= ",tb1.J0139 as tb1_J0139"
        Sqlstr &= ",tb1.J0135 as tb1_J0135"
        Sqlstr &= ",tb1.J0136 as tb1_J0136"
        Sqlstr &= ",tb1.J0137 as tb1_J0137"
        Sqlstr &= ",tb1.J0138 as tb1_J0138"
        Sqlstr &= ",tb1.J0141 as tb1_J0141"
        Sqlstr &= ",tb1.J0142 as tb1_J0142"
        Sqlstr &= ",tb1.J0143 as tb1_J0143"
        Sqlstr &= ",tb1.J0149 as tb1_J0149"
        Sqlstr &= ",tb1.J0145 as tb1_J0145"
        Sqlstr &= ",tb1.J0146 as tb1_J0146"
        Sqlstr &= ",tb1.J0147 as tb1_J0147"
        Sqlstr &= ",tb1.J0148 as tb1_J0148"
        Sqlstr &= ",tb1.J0151 as tb1_J0151"
        Sqlstr &= ",tb1.J0152 as tb1_J0152"
        Sqlstr &= ",tb1.J0161 as tb1_J0161"
        Sqlstr &= ",tb1.J0162 as tb1_J0162"
        Sqlstr &= ",tb1.J0163 as tb1_J0163"
        Sqlstr &= ",tb1.J0165 as tb1_J0165"
        Sqlstr &= ",tb1.J0166 as tb1_J0166"
        Sqlstr &= ",tb1.J0167 as tb1_J0167"
        Sqlstr &= ",tb1.J0168 as tb1_J0168"
        Sqlstr &= ",tb1.J0169 as tb1_J0169"
        Sqlstr &= ",tb1.J0171 as tb1_J0171"
        Sqlstr &= ",tb1.J0172 as tb1_J0172"
        Sqlstr &= ",tb1.J0173 as tb1_J0173"
        Sqlstr &= ",tb1.J0175 as tb1_J0175"
        Sqlstr &= ",tb1.J0176 as tb1_J0176"
        Sqlstr &= ",tb1.J0177 as tb1_J0177"
        Sqlstr &= ",tb1.J0178 as tb1_J0178"
        Sqlstr &= ",tb1.J0179 as tb1_J0179"
        Sqlstr &= ",tb1.J0181 as tb1_J0181"
        Sqlstr &= ",tb1.J0182 as tb1_J0182"
        Sqlstr &= ",tb1.J0191 as tb1_J0191"
        Sqlstr &= ",tb1.J0192 as tb1_J0192"
        Sqlstr &= ",tb1.J0193 as tb1_J0193"

        Sqlstr &= ",tb1.J0001 as tb1_J0001"
        Sqlstr &= ",tb1.J0063 as tb1_J0063"
        Sqlstr &= ",tb1.J0123 as tb1_J0123"

        Sqlstr &= ", hm1.TNM as hm1_TNM"
        Sqlstr &= ", hm1.HNM as hm1_HNM"
        Sqlstr &= ", tm1.TNM as tm1_TNM"
        ' Shows the old 保険者 code when oldhcd is positive and the current code otherwise, as three
        ' zero-padded digits; for example, oldhcd 0 with hcd 5 gives '005'.
        Sqlstr &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        Sqlstr &= ", jm1.印刷F as jm1_印刷F"
        Sqlstr &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time comes back as HH24:MI:SS text rather than a time value.
        Sqlstr &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        Sqlstr &= ", gm1.GENGO as gm1_GENGO"
        Sqlstr &= ", gm1.SDATE as gm1_SDATE"

        Sqlstr &= ", gm2.GENGO as gm2_GENGO"
        Sqlstr &= ", gm2.SDATE as gm2_SDATE"

        Sqlstr &= ", gm3.GENGO as gm3_GENGO"
        Sqlstr &= ", gm3.SDATE as gm3_SDATE"
        '支払月
        Dim gstuki As Date

        ' Months are counted back from gﾈﾝｹﾞﾂ: three for 保険者 numbers 1 to 299, 0 or 999, and two
        ' for any other number. For example, with gﾈﾝｹﾞﾂ in month 7, number 150 gives month 4 and
        ' number 300 gives month 5.
        gstuki = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        Dim gstuki3 As Date = DateAdd("m", -3, gﾈﾝｹﾞﾂ)
        Dim gstuki2 As Date = DateAdd("m", -2, gﾈﾝｹﾞﾂ)
        Dim gstukiJoken As String = " case when (tb1.HCD >= 1 and tb1.HCD <= 299) or tb1.HCD = 0 or tb1.HCD = 999 then "
        ' Here the choice is made per row from tb1.HCD, not from gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. The dates are
        ' concatenated through default Date-to-string conversion, so their text follows the
        ' current culture rather than yyyyMMdd.
        Sqlstr &= "," & gstukiJoken & "'" & gstuki3 & "' else '" & gstuki2 & "' end as stuki"

        Sqlstr &= " from JISY0812A as tb1"
        Sqlstr &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        Sqlstr &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column collapses duplicate 状況F rows. Because DIV='J' sits in
        ' the join condition, a tb1 row with no J status is kept, with null jm1 columns.
        Sqlstr &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' The era is the GENGO row whose SDATE to EDATE range contains gﾈﾝﾄﾞ, with both ends
        ' inclusive. Fixed-width yyyyMMdd text compares in date order; when no era matches, the
        ' gm1 columns are null.
        Sqlstr &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        '年月日（元号）
        Sqlstr &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"

        ' The era for the payment month repeats the per-row CASE, so each row's gm3 matches the
        ' date that row shows in stuki.
        Sqlstr &= " left join GENGO as gm3 on gm3.SDATE <=" & gstukiJoken & "'" & gstuki3.ToString("yyyyMMdd") & "' else '" & gstuki2.ToString("yyyyMMdd") & "' end AND gm3.EDATE >=" & gstukiJoken & "'" & gstuki3.ToString("yyyyMMdd") & "' else '" & gstuki2.ToString("yyyyMMdd") & "' end"

        ' gﾈﾝﾄﾞ is concatenated here by default conversion, unlike the yyyyMMdd form used in the
        ' GENGO joins.
        Sqlstr &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " 'NENDO
        ' When gikbn1 is 0, only the single 保険者 gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is selected. When it is 1, every 保険者
        ' whose master SEL is 1 is selected, and any other value matches no row. The range check 1
        ' to 887 applies in both modes, so gikbn1 0 with number 999 returns nothing.
        Sqlstr &= " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0) or (" &
            " (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString() & "= 1))  and  tb1.HCD between 001 and 887"
        ' Rows reach the report in ascending tb1.hcd order.
        Sqlstr &= " order by tb1.hcd"

        Sqlstr &= ";"

        Try
            ' PrintExec receives the report name and the finished SQL, and only a True result from
            ' it marks this print as successful.
            If PrintExec("J07022印", Sqlstr) Then
                J07022印_Print = True
            End If
        Catch ex As Exception
            ' The report name is put in front of the message and the original exception is kept as
            ' the inner exception, so callers can see which report failed.
            Throw New Exception("J07022印" & ex.Message, ex)

        End Try
    End Function
End Class
