' Builds one SQL query that reads JISY0823 rows for a year, a prefecture and one or more insurers,
' and hands the query text with the report name "J07035印" to PrintExec, which prints it. The
' filter values come from shared fields (gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gikbn1),
' which are pasted into the SQL as literals, so they must be set before the call. A month derived
' from gﾈﾝｹﾞﾂ is both output as a column and used to look up an era row. Exceptions are rethrown
' with the report name in front of the message.
Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    '-------------------------------------------------------------------------------
    '機能：J07035印PRINT処理
    '引数：なし
    '戻値：True=印刷成功
    Public Function J07035印_Print() As Boolean
        ' Stays False unless PrintExec reports success, so a False from PrintExec becomes this
        ' method's result.
        Dim rc As Boolean = False
        Dim WRK As String = ""
        Dim 令和5年年月 As Date

        ' Each column gets a table-prefixed alias, so same-named columns from different tables
        ' stay apart, such as TNM from hm1 and from tm1.
        WRK = ""
        WRK = WRK & "select "
        WRK = WRK & " tb1.NENDO as tb1_NENDO"
        WRK = WRK & ",tb1.TCD as tb1_TCD"
        WRK = WRK & ",tb1.HCD as tb1_HCD"
        WRK = WRK & ",tb1.J0011 as tb1_J0011"
        WRK = WRK & ",tb1.J0012 as tb1_J0012"
        WRK = WRK & ",tb1.J0013 as tb1_J0013"
        WRK = WRK & ",tb1.J0015 as tb1_J0015"
        WRK = WRK & ",tb1.J0016 as tb1_J0016"
        WRK = WRK & ",tb1.J0017 as tb1_J0017"
        WRK = WRK & ",tb1.J0018 as tb1_J0018"
        WRK = WRK & ",tb1.J0019 as tb1_J0019"
        WRK = WRK & ",tb1.J0021 as tb1_J0021"
        WRK = WRK & ",tb1.J0022 as tb1_J0022"
        WRK = WRK & ",tb1.J0023 as tb1_J0023"
        WRK = WRK & ",tb1.J0029 as tb1_J0029"
        WRK = WRK & ",tb1.J0025 as tb1_J0025"
        WRK = WRK & ",tb1.J0026 as tb1_J0026"
        WRK = WRK & ",tb1.J0027 as tb1_J0027"
        WRK = WRK & ",tb1.J0028 as tb1_J0028"
        WRK = WRK & ",tb1.J0031 as tb1_J0031"
        WRK = WRK & ",tb1.J0032 as tb1_J0032"
        WRK = WRK & ",tb1.J0033 as tb1_J0033"
        WRK = WRK & ",tb1.J0039 as tb1_J0039"
        WRK = WRK & ",tb1.J0035 as tb1_J0035"
        WRK = WRK & ",tb1.J0036 as tb1_J0036"
        WRK = WRK & ",tb1.J0037 as tb1_J0037"
        WRK = WRK & ",tb1.J0038 as tb1_J0038"
        WRK = WRK & ",tb1.J0041 as tb1_J0041"
        WRK = WRK & ",tb1.J0042 as tb1_J0042"
        WRK = WRK & ",tb1.J0043 as tb1_J0043"
        WRK = WRK & ",tb1.J0049 as tb1_J0049"
        WRK = WRK & ",tb1.J0045 as tb1_J0045"
        WRK = WRK & ",tb1.J0046 as tb1_J0046"
        WRK = WRK & ",tb1.J0047 as tb1_J0047"
        WRK = WRK & ",tb1.J0048 as tb1_J0048"
        WRK = WRK & ",tb1.J0051 as tb1_J0051"
        WRK = WRK & ",tb1.J0052 as tb1_J0052"
        WRK = WRK & ",tb1.J0053 as tb1_J0053"
        WRK = WRK & ",tb1.J0059 as tb1_J0059"
        WRK = WRK & ",tb1.J0055 as tb1_J0055"
        WRK = WRK & ",tb1.J0056 as tb1_J0056"
        WRK = WRK & ",tb1.J0057 as tb1_J0057"
        WRK = WRK & ",tb1.J0058 as tb1_J0058"
        WRK = WRK & ",tb1.J0061 as tb1_J0061"
        WRK = WRK & ",tb1.J0062 as tb1_J0062"
        WRK = WRK & ",tb1.J0071 as tb1_J0071"
        WRK = WRK & ",tb1.J0072 as tb1_J0072"
        WRK = WRK & ",tb1.J0073 as tb1_J0073"
        WRK = WRK & ",tb1.J0075 as tb1_J0075"
        WRK = WRK & ",tb1.J0076 as tb1_J0076"
        WRK = WRK & ",tb1.J0078 as tb1_J0078"
        WRK = WRK & ",tb1.J0079 as tb1_J0079"
        WRK = WRK & ",tb1.J0081 as tb1_J0081"
        WRK = WRK & ",tb1.J0082 as tb1_J0082"
        WRK = WRK & ",tb1.J0083 as tb1_J0083"
        WRK = WRK & ",tb1.J0085 as tb1_J0085"
        WRK = WRK & ",tb1.J0086 as tb1_J0086"
        WRK = WRK & ",tb1.J0088 as tb1_J0088"
        WRK = WRK & ",tb1.J0089 as tb1_J0089"
        WRK = WRK & ",tb1.J0091 as tb1_J0091"
        WRK = WRK & ",tb1.J0092 as tb1_J0092"
        WRK = WRK & ",tb1.J0093 as tb1_J0093"
        WRK = WRK & ",tb1.J0095 as tb1_J0095"
        WRK = WRK & ",tb1.J0096 as tb1_J0096"
        WRK = WRK & ",tb1.J0098 as tb1_J0098"
        WRK = WRK & ",tb1.J0099 as tb1_J0099"
        WRK = WRK & ",tb1.J0101 as tb1_J0101"
        WRK = WRK & ",tb1.J0102 as tb1_J0102"
        WRK = WRK & ",tb1.J0103 as tb1_J0103"
        WRK = WRK & ",tb1.J0105 as tb1_J0105"
        WRK = WRK & ",tb1.J0106 as tb1_J0106"
        WRK = WRK & ",tb1.J0108 as tb1_J0108"
        WRK = WRK & ",tb1.J0109 as tb1_J0109"
        WRK = WRK & ",tb1.J0111 as tb1_J0111"
        WRK = WRK & ",tb1.J0112 as tb1_J0112"
        WRK = WRK & ",tb1.J0113 as tb1_J0113"
        WRK = WRK & ",tb1.J0115 as tb1_J0115"
        WRK = WRK & ",tb1.J0116 as tb1_J0116"
        WRK = WRK & ",tb1.J0118 as tb1_J0118"
        WRK = WRK & ",tb1.J0119 as tb1_J0119"
        WRK = WRK & ",tb1.J0121 as tb1_J0121"
        WRK = WRK & ",tb1.J0122 as tb1_J0122"
        WRK = WRK & ",tb1.J0131 as tb1_J0131"
        WRK = WRK & ",tb1.J0132 as tb1_J0132"
        WRK = WRK & ",tb1.J0133 as tb1_J0133"
        WRK = WRK & ",tb1.J0139 as tb1_J0139"
        WRK = WRK & ",tb1.J0135 as tb1_J0135"
        WRK = WRK & ",tb1.J0136 as tb1_J0136"
        WRK = WRK & ",tb1.J0137 as tb1_J0137"
        WRK = WRK & ",tb1.J0138 as tb1_J0138"
        WRK = WRK & ",tb1.J0141 as tb1_J0141"
        WRK = WRK & ",tb1.J0142 as tb1_J0142"
        WRK = WRK & ",tb1.J0143 as tb1_J0143"
        WRK = WRK & ",tb1.J0149 as tb1_J0149"
        WRK = WRK & ",tb1.J0145 as tb1_J0145"
        WRK = WRK & ",tb1.J0146 as tb1_J0146"
        WRK = WRK & ",tb1.J0147 as tb1_J0147"
        WRK = WRK & ",tb1.J0148 as tb1_J0148"
        WRK = WRK & ",tb1.J0151 as tb1_J0151"
        WRK = WRK & ",tb1.J0152 as tb1_J0152"
        WRK = WRK & ",tb1.J0161 as tb1_J0161"
        WRK = WRK & ",tb1.J0162 as tb1_J0162"
        WRK = WRK & ",tb1.J0163 as tb1_J0163"
        WRK = WRK & ",tb1.J0165 as tb1_J0165"
        WRK = WRK & ",tb1.J0166 as tb1_J0166"
        WRK = WRK & ",tb1.J0167 as tb1_J0167"
        WRK = WRK & ",tb1.J0168 as tb1_J0168"
        WRK = WRK & ",tb1.J0169 as tb1_J0169"
        WRK = WRK & ",tb1.J0171 as tb1_J0171"
        WRK = WRK & ",tb1.J0172 as tb1_J0172"
        WRK = WRK & ",tb1.J0173 as tb1_J0173"
        WRK = WRK & ",tb1.J0175 as tb1_J0175"
        WRK = WRK & ",tb1.J0176 as tb1_J0176"
        WRK = WRK & ",tb1.J0177 as tb1_J0177"
        WRK = WRK & ",tb1.J0178 as tb1_J0178"
        WRK = WRK & ",tb1.J0179 as tb1_J0179"
        WRK = WRK & ",tb1.J0181 as tb1_J0181"
        WRK = WRK & ",tb1.J0182 as tb1_J0182"
        WRK = WRK & ",tb1.J0191 as tb1_J0191"
        WRK = WRK & ",tb1.J0192 as tb1_J0192"
        WRK = WRK & ",tb1.J0193 as tb1_J0193"
        WRK = WRK & ",tb1.J0001 as tb1_J0001"
        WRK = WRK & ", hm1.TNM as hm1_TNM"
        WRK = WRK & ", hm1.HNM as hm1_HNM"
        WRK = WRK & ", tm1.TNM as tm1_TNM"
        ' Shows the insurer code as three zero-padded digits: oldhcd when it is above zero,
        ' otherwise hcd. For example, oldhcd 0 with hcd 7 gives '007', and oldhcd 12 gives '012'.
        ' FM drops the leading sign blank.
        WRK = WRK & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        WRK = WRK & ", jm1.印刷F as jm1_印刷F"
        WRK = WRK & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time comes back as a 24-hour text such as '14:05:09', not as a time value.
        WRK = WRK & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' gm1, gm2 and gm3 give the era name and start date for gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and the derived
        ' month, matched by the GENGO joins below.
        WRK = WRK & ", gm1.GENGO as gm1_GENGO"
        WRK = WRK & ", gm1.SDATE as gm1_SDATE"
        WRK = WRK & ", gm2.GENGO as gm2_GENGO"
        WRK = WRK & ", gm2.SDATE as gm2_SDATE"
        WRK = WRK & ", gm3.GENGO as gm3_GENGO"
        WRK = WRK & ", gm3.SDATE as gm3_SDATE"


        令和5年年月 = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        ' In the IIf above, And binds tighter than Or. Insurer numbers 1 to 299, 0 and 999 step
        ' back three months, and all others step back two. For example, a gﾈﾝｹﾞﾂ of 2023-06-01
        ' gives 2023-03-01 for insurer 5 and 2023-04-01 for insurer 300. Here the date is inserted
        ' using its default Date-to-String conversion.
        WRK = WRK & ",'" & 令和5年年月 & "' as stuki"

        ' Left joins keep every matching JISY0823 row even when a master or status row is missing.
        ' The joined columns are then null.
        WRK = WRK & " from JISY0823 as tb1"
        WRK = WRK & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        WRK = WRK & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The group by removes duplicate status rows, and only DIV 'J' rows join. If one key has
        ' several distinct print flags or check stamps, the tb1 row appears once per combination.
        WRK = WRK & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' The yyyyMMdd text sorts in date order, so the era is the one whose SDATE to EDATE range
        ' holds the date. If no range holds it, the gm columns are null.
        WRK = WRK & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        WRK = WRK & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        WRK = WRK & " left join GENGO as gm3 on gm3.SDATE <= '" & 令和5年年月.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & 令和5年年月.ToString("yyyyMMdd") & "'"

        ' NENDO is compared with the default string form of gﾈﾝﾄﾞ, not the yyyyMMdd form used in
        ' the era joins.
        WRK = WRK & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        WRK = WRK & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' If gikbn1 is 0, only the insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is selected. If gikbn1 is 1, every insurer
        ' whose master SEL is 1 is selected. Any other gikbn1 value matches nothing.
        WRK = WRK & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        WRK = WRK & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))"
        ' This range applies on top of the insurer choice. For example, gikbn1 0 with insurer 0 or
        ' 999 returns no rows.
        WRK = WRK & "  and  tb1.HCD between 001 and 299"
        ' Rows come back ordered by insurer code, so the output follows that order.
        WRK = WRK & " order by tb1.hcd"
        WRK = WRK & ";"

        Try
            ' PrintExec receives the report name and the finished SQL. Only its True result sets
            ' success.
            If PrintExec("J07035印", WRK) Then
                rc = True
            End If
        Catch ex As Exception
            ' The new message starts with the report name, and the original exception is kept as
            ' InnerException for its stack trace.
            Throw New Exception("J07035印" & ex.Message, ex)
        End Try

        Return rc
    End Function
End Class
