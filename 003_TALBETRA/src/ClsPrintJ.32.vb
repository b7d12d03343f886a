' Builds one SQL query for the J07032印 report and hands it to PrintExec. The query reads JISY08A
' rows for the chosen year and prefecture. It left-joins the insurer master, the prefecture
' master, a de-duplicated 状況F status row for DIV 'J', and three GENGO rows covering gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ
' and a derived date stuki. Which insurers are included depends on gikbn1 and the master's SEL
' flag. The function returns True only when PrintExec reports success, and rethrows any failure
' with the report key prefixed.
Option Explicit On
Option Strict Off
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page


    '福祉系(人数,件数)
    Public Function J07032印_Print() As Boolean

        'コード範囲
        'J07032印1	EXEC_J07032	010100000-019999999

        J07032印_Print = False

        ' Every later fragment starts with a comma or a space, so plain concatenation keeps the
        ' statement well formed.
        Dim strSQL As String = ""

        '印刷用SQL文生成
        strSQL = "select "
        ' Each column is aliased as its table alias plus an underscore plus the column name. This
        ' keeps same-named columns distinct in the result, such as TNM from hm1 and tm1, or GENGO
        ' from gm1 to gm3.
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.J0011 as tb1_J0011"
        strSQL += ",tb1.J0012 as tb1_J0012"
        strSQL += ",tb1.J0013 as tb1_J0013"
        strSQL += ",tb1.J0015 as tb1_J0015"
        strSQL += ",tb1.J0016 as tb1_J0016"
        strSQL += ",tb1.J0017 as tb1_J0017"
        strSQL += ",tb1.J0018 as tb1_J0018"
        strSQL += ",tb1.J0019 as tb1_J0019"
        strSQL += ",tb1.J0021 as tb1_J0021"
        strSQL += ",tb1.J0022 as tb1_J0022"
        strSQL += ",tb1.J0023 as tb1_J0023"
        strSQL += ",tb1.J0029 as tb1_J0029"
        strSQL += ",tb1.J0025 as tb1_J0025"
        strSQL += ",tb1.J0026 as tb1_J0026"
        strSQL += ",tb1.J0027 as tb1_J0027"
        strSQL += ",tb1.J0028 as tb1_J0028"
        strSQL += ",tb1.J0031 as tb1_J0031"
        strSQL += ",tb1.J0032 as tb1_J0032"
        strSQL += ",tb1.J0033 as tb1_J0033"
        strSQL += ",tb1.J0039 as tb1_J0039"
        strSQL += ",tb1.J0035 as tb1_J0035"
        strSQL += ",tb1.J0036 as tb1_J0036"
        strSQL += ",tb1.J0037 as tb1_J0037"
        strSQL += ",tb1.J0038 as tb1_J0038"
        strSQL += ",tb1.J0041 as tb1_J0041"
        strSQL += ",tb1.J0042 as tb1_J0042"
        strSQL += ",tb1.J0043 as tb1_J0043"
        strSQL += ",tb1.J0049 as tb1_J0049"
        strSQL += ",tb1.J0045 as tb1_J0045"
        strSQL += ",tb1.J0046 as tb1_J0046"
        strSQL += ",tb1.J0047 as tb1_J0047"
        strSQL += ",tb1.J0048 as tb1_J0048"
        strSQL += ",tb1.J0051 as tb1_J0051"
        strSQL += ",tb1.J0052 as tb1_J0052"
        strSQL += ",tb1.J0053 as tb1_J0053"
        strSQL += ",tb1.J0059 as tb1_J0059"
        strSQL += ",tb1.J0055 as tb1_J0055"
        strSQL += ",tb1.J0056 as tb1_J0056"
        strSQL += ",tb1.J0057 as tb1_J0057"
        strSQL += ",tb1.J0058 as tb1_J0058"
        strSQL += ",tb1.J0061 as tb1_J0061"
        strSQL += ",tb1.J0062 as tb1_J0062"
        strSQL += ",tb1.J0071 as tb1_J0071"
        strSQL += ",tb1.J0072 as tb1_J0072"
        strSQL += ",tb1.J0073 as tb1_J0073"
        strSQL += ",tb1.J0075 as tb1_J0075"
        strSQL += ",tb1.J0076 as tb1_J0076"
        strSQL += ",tb1.J0078 as tb1_J0078"
        strSQL += ",tb1.J0079 as tb1_J0079"
        strSQL += ",tb1.J0081 as tb1_J0081"
        strSQL += ",tb1.J0082 as tb1_J0082"
        strSQL += ",tb1.J0083 as tb1_J0083"
        strSQL += ",tb1.J0085 as tb1_J0085"
        strSQL += ",tb1.J0086 as tb1_J0086"
        strSQL += ",tb1.J0088 as tb1_J0088"
        strSQL += ",tb1.J0089 as tb1_J0089"
        strSQL += ",tb1.J0091 as tb1_J0091"
        strSQL += ",tb1.J0092 as tb1_J0092"
        strSQL += ",tb1.J0093 as tb1_J0093"
        strSQL += ",tb1.J0095 as tb1_J0095"
        strSQL += ",tb1.J0096 as tb1_J0096"
        strSQL += ",tb1.J0098 as tb1_J0098"
        strSQL += ",tb1.J0099 as tb1_J0099"
        strSQL += ",tb1.J0101 as tb1_J0101"
        strSQL += ",tb1.J0102 as tb1_J0102"
        strSQL += ",tb1.J0103 as tb1_J0103"
        strSQL += ",tb1.J0105 as tb1_J0105"
        strSQL += ",tb1.J0106 as tb1_J0106"
        strSQL += ",tb1.J0108 as tb1_J0108"
        strSQL += ",tb1.J0109 as tb1_J0109"
        strSQL += ",tb1.J0111 as tb1_J0111"
        strSQL += ",tb1.J0112 as tb1_J0112"
        strSQL += ",tb1.J0113 as tb1_J0113"
        strSQL += ",tb1.J0115 as tb1_J0115"
        strSQL += ",tb1.J0116 as tb1_J0116"
        strSQL += ",tb1.J0118 as tb1_J0118"
        strSQL += ",tb1.J0119 as tb1_J0119"
        strSQL += ",tb1.J0121 as tb1_J0121"
        strSQL += ",tb1.J0122 as tb1_J0122"
        strSQL += ",tb1.J0131 as tb1_J0131"
        strSQL += ",tb1.J0132 as tb1_J0132"
        strSQL += ",tb1.J0133 as tb1_J0133"
        strSQL += ",tb1.J0139 as tb1_J0139"
        strSQL += ",tb1.J0135 as tb1_J0135"
        strSQL += ",tb1.J0136 as tb1_J0136"
        strSQL += ",tb1.J0137 as tb1_J0137"
        strSQL += ",tb1.J0138 as tb1_J0138"
        strSQL += ",tb1.J0141 as tb1_J0141"
        strSQL += ",tb1.J0142 as tb1_J0142"
        strSQL += ",tb1.J0143 as tb1_J0143"
        strSQL += ",tb1.J0149 as tb1_J0149"
        strSQL += ",tb1.J0145 as tb1_J0145"
        strSQL += ",tb1.J0146 as tb1_J0146"
        strSQL += ",tb1.J0147 as tb1_J0147"
        strSQL += ",tb1.J0148 as tb1_J0148"
        strSQL += ",tb1.J0151 as tb1_J0151"
        strSQL += ",tb1.J0152 as tb1_J0152"
        strSQL += ",tb1.J0161 as tb1_J0161"
        strSQL += ",tb1.J0162 as tb1_J0162"
        strSQL += ",tb1.J0163 as tb1_J0163"
        strSQL += ",tb1.J0165 as tb1_J0165"
        strSQL += ",tb1.J0166 as tb1_J0166"
        strSQL += ",tb1.J0167 as tb1_J0167"
        strSQL += ",tb1.J0168 as tb1_J0168"
        strSQL += ",tb1.J0169 as tb1_J0169"
        strSQL += ",tb1.J0171 as tb1_J0171"
        strSQL += ",tb1.J0172 as tb1_J0172"
        strSQL += ",tb1.J0173 as tb1_J0173"
        strSQL += ",tb1.J0175 as tb1_J0175"
        strSQL += ",tb1.J0176 as tb1_J0176"
        strSQL += ",tb1.J0177 as tb1_J0177"
        strSQL += ",tb1.J0178 as tb1_J0178"
        strSQL += ",tb1.J0179 as tb1_J0179"
        strSQL += ",tb1.J0181 as tb1_J0181"
        strSQL += ",tb1.J0182 as tb1_J0182"
        strSQL += ",tb1.J0191 as tb1_J0191"
        strSQL += ",tb1.J0192 as tb1_J0192"
        strSQL += ",tb1.J0193 as tb1_J0193"
        strSQL += ",tb1.J0001 as tb1_J0001"
        strSQL += ",tb1.J0063 as tb1_J0063"
        strSQL += ",tb1.J0123 as tb1_J0123"
        strSQL += ", hm1.TNM as hm1_TNM"
        strSQL += ", hm1.HNM as hm1_HNM"
        strSQL += ", tm1.TNM as tm1_TNM"
        ' Uses oldhcd when it is positive and hcd otherwise, zero-padded to three digits with no
        ' leading blank. For example, oldhcd 12 gives '012', and oldhcd 0 with hcd 5 gives '005'.
        strSQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSQL += ", jm1.印刷F as jm1_印刷F"
        strSQL += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is sent as HH24:MI:SS text rather than as a time value.
        strSQL += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' gm1, gm2 and gm3 carry the GENGO start date for gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and stuki, in that order.
        strSQL += ", gm1.GENGO as gm1_GENGO"
        strSQL += ", gm1.SDATE as gm1_SDATE"
        strSQL += ", gm2.GENGO as gm2_GENGO"
        strSQL += ", gm2.SDATE as gm2_SDATE"
        strSQL += ", gm3.GENGO as gm3_GENGO"
        strSQL += ", gm3.SDATE as gm3_SDATE"

        ' And binds tighter than Or, so the test reads (1 to 299) or 0 or 999. Those insurer
        ' numbers go back three months from gﾈﾝｹﾞﾂ and any other number goes back two. For
        ' example, with gﾈﾝｹﾞﾂ in month 6, number 150 gives month 3 and number 300 gives month 4.
        ' IIf computes both DateAdd results before choosing one.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999,
                                DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        ' stuki is added as a string literal using the default Date-to-text conversion, so its
        ' format follows the current culture, unlike the fixed yyyyMMdd used in the GENGO joins.
        strSQL += ",'" & stuki & "' as stuki"

        ' JISY08A drives the query; because every other table is left-joined, each matching row
        ' survives even without master or status rows, with the joined columns left null.
        strSQL += " from JISY08A as tb1"
        strSQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        ' The prefecture master is matched on TCD alone, so it must hold one row per TCD or report
        ' rows are repeated.
        strSQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        '医科用には５つあるので、退避状況Ｆと同じテーブルにする
        strSQL += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' These GENGO joins do not reference tb1, so the same era row attaches to every report
        ' row. Dates are compared as yyyyMMdd text, which sorts like the dates. If more than one
        ' era range covers a date, every row is multiplied.
        strSQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' Year and prefecture must match. gikbn1 is inlined as a literal: 0 keeps only the single
        ' insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 keeps every insurer whose master SEL is 1, and any other value
        ' matches nothing. The SEL subquery must return at most one row. The HCD range 1 to 887
        ' sits outside the Or, so it limits both modes.
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " " _
                & "and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                & " and " _
                & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
                & " and   " & gikbn1.ToString & " = 0)"
        '市町を選択している場合
        strSQL += " or ( (select SEL from 保険者マスタ where " _
                & " TCD = tb1.TCD " _
                & " and  HCD = tb1.HCD) " _
                & " = 1 " _
                & " and   " & gikbn1.ToString & "= 1))" _
                & "  and  tb1.HCD between 001 and 887"

        ' Rows come out in ascending insurer code.
        strSQL += " order by tb1.hcd"
        ' The statement ends with a semicolon as part of the text passed to PrintExec.
        strSQL += ";"

        Try
            ' The return value was set to False at the start, so it becomes True only when
            ' PrintExec returns True.
            If PrintExec("J07032印", strSQL) = True Then
                J07032印_Print = True
            End If
        Catch ex As Exception
            ' Callers can tell this report's failures by the message prefix; the original
            ' exception is kept as the inner exception.
            Throw New Exception("J07032印" & ex.Message, ex)
        End Try

    End Function

End Class
