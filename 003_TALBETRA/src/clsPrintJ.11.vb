' Builds one SQL query for the header rows of the "J07013印" print and hands it to PrintExec, which
' runs the print. The query reads JISY092 rows and left-joins the insurer, prefecture, status and
' era tables. It takes its filters from the fiscal year gﾈﾝﾄﾞ, the month gﾈﾝｹﾞﾂ, the prefecture
' and insurer numbers and gikbn1, so these must be set before the call. Any exception comes back
' wrapped, with the report id in front of its message.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports System.Data.OleDb

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page


#Region "JIS_年次計画書"
    Public Function J07013印_Print() As Boolean
        ' Starts as False, so the function returns False unless PrintExec reports success.
        J07013印_Print = False

        Dim Sql As String = ""

        'ヘッダー生成
        Sql = "select "
        Sql &= " tb1.NENDO as tb1_NENDO"
        Sql &= ",tb1.TCD as tb1_TCD"
        Sql &= ",tb1.HCD as tb1_HCD"
        Sql &= ",tb1.J0011 as tb1_J0011"
        Sql &= ",tb1.J0012 as tb1_J0012"
        Sql &= ",tb1.J0013 as tb1_J0013"
        Sql &= ",tb1.J0015 as tb1_J0015"
        Sql &= ",tb1.J0016 as tb1_J0016"
        Sql &= ",tb1.J0017 as tb1_J0017"
        Sql &= ",tb1.J0018 as tb1_J0018"
        Sql &= ",tb1.J0019 as tb1_J0019"
        Sql &= ",tb1.J0021 as tb1_J0021"
        Sql &= ",tb1.J0022 as tb1_J0022"
        Sql &= ",tb1.J0023 as tb1_J0023"
        Sql &= ",tb1.J0029 as tb1_J0029"
        Sql &= ",tb1.J0025 as tb1_J0025"
        Sql &= ",tb1.J0026 as tb1_J0026"
        Sql &= ",tb1.J0027 as tb1_J0027"
        Sql &= ",tb1.J0028 as tb1_J0028"
        Sql &= ",tb1.J0031 as tb1_J0031"
        Sql &= ",tb1.J0032 as tb1_J0032"
        Sql &= ",tb1.J0033 as tb1_J0033"
        Sql &= ",tb1.J0039 as tb1_J0039"
        Sql &= ",tb1.J0035 as tb1_J0035"
        Sql &= ",tb1.J0036 as tb1_J0036"
        Sql &= ",tb1.J0037 as tb1_J0037"
        Sql &= ",tb1.J0038 as tb1_J0038"
        Sql &= ",tb1.J0041 as tb1_J0041"
        Sql &= ",tb1.J0042 as tb1_J0042"
        Sql &= ",tb1.J0043 as tb1_J0043"
        Sql &= ",tb1.J0049 as tb1_J0049"
        Sql &= ",tb1.J0045 as tb1_J0045"
        Sql &= ",tb1.J0046 as tb1_J0046"
        Sql &= ",tb1.J0047 as tb1_J0047"
        Sql &= ",tb1.J0048 as tb1_J0048"
        Sql &= ",tb1.J0051 as tb1_J0051"
        Sql &= ",tb1.J0052 as tb1_J0052"
        Sql &= ",tb1.J0053 as tb1_J0053"
        Sql &= ",tb1.J0059 as tb1_J0059"
        Sql &= ",tb1.J0055 as tb1_J0055"
        Sql &= ",tb1.J0056 as tb1_J0056"
        Sql &= ",tb1.J0057 as tb1_J0057"
        Sql &= ",tb1.J0058 as tb1_J0058"
        Sql &= ",tb1.J0061 as tb1_J0061"
        Sql &= ",tb1.J0062 as tb1_J0062"
        Sql &= ",tb1.J0071 as tb1_J0071"
        Sql &= ",tb1.J0072 as tb1_J0072"
        Sql &= ",tb1.J0073 as tb1_J0073"
        Sql &= ",tb1.J0075 as tb1_J0075"
        Sql &= ",tb1.J0076 as tb1_J0076"
        Sql &= ",tb1.J0078 as tb1_J0078"
        Sql &= ",tb1.J0079 as tb1_J0079"
        Sql &= ",tb1.J0081 as tb1_J0081"
        Sql &= ",tb1.J0082 as tb1_J0082"
        Sql &= ",tb1.J0083 as tb1_J0083"
        Sql &= ",tb1.J0085 as tb1_J0085"
        Sql &= ",tb1.J0086 as tb1_J0086"
        Sql &= ",tb1.J0088 as tb1_J0088"
        Sql &= ",tb1.J0089 as tb1_J0089"
        Sql &= ",tb1.J0091 as tb1_J0091"
        Sql &= ",tb1.J0092 as tb1_J0092"
        Sql &= ",tb1.J0093 as tb1_J0093"
        Sql &= ",tb1.J0095 as tb1_J0095"
        Sql &= ",tb1.J0096 as tb1_J0096"
        Sql &= ",tb1.J0098 as tb1_J0098"
        Sql &= ",tb1.J0099 as tb1_J0099"
        Sql &= ",tb1.J0101 as tb1_J0101"
        Sql &= ",tb1.J0102 as tb1_J0102"
        Sql &= ",tb1.J0103 as tb1_J0103"
        Sql &= ",tb1.J0105 as tb1_J0105"
        Sql &= ",tb1.J0106 as tb1_J0106"
        Sql &= ",tb1.J0108 as tb1_J0108"
        Sql &= ",tb1.J0109 as tb1_J0109"
        Sql &= ",tb1.J0111 as tb1_J0111"
        Sql &= ",tb1.J0112 as tb1_J0112"
        Sql &= ",tb1.J0113 as tb1_J0113"
        Sql &= ",tb1.J0115 as tb1_J0115"
        Sql &= ",tb1.J0116 as tb1_J0116"
        Sql &= ",tb1.J0118 as tb1_J0118"
        Sql &= ",tb1.J0119 as tb1_J0119"
        Sql &= ",tb1.J0121 as tb1_J0121"
        Sql &= ",tb1.J0122 as tb1_J0122"
        Sql &= ",tb1.J0131 as tb1_J0131"
        Sql &= ",tb1.J0132 as tb1_J0132"
        Sql &= ",tb1.J0133 as tb1_J0133"
        Sql &= ",tb1.J0139 as tb1_J0139"
        Sql &= ",tb1.J0135 as tb1_J0135"
        Sql &= ",tb1.J0136 as tb1_J0136"
        Sql &= ",tb1.J0137 as tb1_J0137"
        Sql &= ",tb1.J0138 as tb1_J0138"
        Sql &= ",tb1.J0141 as tb1_J0141"
        Sql &= ",tb1.J0142 as tb1_J0142"
        Sql &= ",tb1.J0143 as tb1_J0143"
        Sql &= ",tb1.J0149 as tb1_J0149"
        Sql &= ",tb1.J0145 as tb1_J0145"
        Sql &= ",tb1.J0146 as tb1_J0146"
        Sql &= ",tb1.J0147 as tb1_J0147"
        Sql &= ",tb1.J0148 as tb1_J0148"
        Sql &= ",tb1.J0151 as tb1_J0151"
        Sql &= ",tb1.J0152 as tb1_J0152"
        Sql &= ",tb1.J0161 as tb1_J0161"
        Sql &= ",tb1.J0162 as tb1_J0162"
        Sql &= ",tb1.J0163 as tb1_J0163"
        Sql &= ",tb1.J0165 as tb1_J0165"
        Sql &= ",tb1.J0166 as tb1_J0166"
        Sql &= ",tb1.J0167 as tb1_J0167"
        Sql &= ",tb1.J0168 as tb1_J0168"
        Sql &= ",tb1.J0169 as tb1_J0169"
        Sql &= ",tb1.J0171 as tb1_J0171"
        Sql &= ",tb1.J0172 as tb1_J0172"
        Sql &= ",tb1.J0173 as tb1_J0173"
        Sql &= ",tb1.J0175 as tb1_J0175"
        Sql &= ",tb1.J0176 as tb1_J0176"
        Sql &= ",tb1.J0177 as tb1_J0177"
        Sql &= ",tb1.J0178 as tb1_J0178"
        Sql &= ",tb1.J0179 as tb1_J0179"
        Sql &= ",tb1.J0181 as tb1_J0181"
        Sql &= ",tb1.J0182 as tb1_J0182"
        Sql &= ",tb1.J0191 as tb1_J0191"
        Sql &= ",tb1.J0192 as tb1_J0192"
        Sql &= ",tb1.J0193 as tb1_J0193"
        Sql &= ",tb1.J0001 as tb1_J0001"
        Sql &= ", hm1.TNM as hm1_TNM"
        Sql &= ", hm1.HNM as hm1_HNM"
        Sql &= ", tm1.TNM as tm1_TNM"
        ' Uses the old insurer code when it is positive and otherwise the current one, padded to
        ' three digits: an oldhcd of 7 gives "007".
        Sql &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        Sql &= ", jm1.印刷F as jm1_印刷F"
        Sql &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' Formats the check time on a 24-hour clock, so 2 pm prints as "14:00:00".
        Sql &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        Sql &= ", gm1.GENGO as gm1_GENGO"
        Sql &= ", gm1.SDATE as gm1_SDATE"
        Sql &= ", gm2.GENGO as gm2_GENGO"
        Sql &= ", gm2.SDATE as gm2_SDATE"
        Sql &= ", gm3.GENGO as gm3_GENGO"
        Sql &= ", gm3.SDATE as gm3_SDATE"
        ' In VB, And binds tighter than Or, so the test means (1 to 299) or 0 or 999. Those
        ' insurers get the month minus three and all others get it minus two: a June month gives
        ' March for insurer 5 and April for insurer 350. IIf evaluates both DateAdd calls either
        ' way.
        Dim diGetudo As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' Embeds the computed date as a constant column named stuki, using the Date's default
        ' string form.
        Sql &= ",'" & diGetudo & "' as stuki"
        Sql &= " from JISY092 as tb1"
        Sql &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        Sql &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The grouping removes duplicate status rows. DIV='J' sits in the ON clause, so header
        ' rows with no matching status still appear. Distinct print-flag or check-time
        ' combinations for one key still multiply the header row.
        Sql &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' The era rows are found by comparing fixed-width yyyyMMdd strings. Being fixed width,
        ' they sort in the same order as the dates they hold. gm1, gm2 and gm3 give the era for
        ' the fiscal year, the month and the shifted date.
        Sql &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        Sql &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        Sql &= " left join GENGO as gm3 on gm3.SDATE <= '" & diGetudo.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & diGetudo.ToString("yyyyMMdd") & "'"
        Sql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        Sql &= "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' When gikbn1 is 0, only the selected insurer matches. When it is 1, every insurer whose
        ' SEL flag in 保険者マスタ is 1 matches. Any other value matches no row.
        Sql &= "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        Sql &= "  and   " & gikbn1.ToString() & " = 0)"
        Sql &= " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString() & "= 1))"
        ' This range is applied on top of the insurer filter, so selecting insurer 999 with gikbn1
        ' = 0 returns no rows.
        Sql &= "  and  tb1.HCD between 001 and 299"
        Sql &= " order by tb1.hcd"
        Sql &= ";"
        Try
            ' PrintExec receives the report id and the finished query, and its Boolean result
            ' decides the return value.
            If PrintExec("J07013印", Sql) Then

                J07013印_Print = True

            End If
        Catch ex As Exception

            ' Puts the report id in front of the message and keeps the original exception as the
            ' inner exception for tracing.
            Throw New Exception("J07013印" + ex.Message, ex)

        End Try


        Return J07013印_Print

    End Function



#End Region


End Class
