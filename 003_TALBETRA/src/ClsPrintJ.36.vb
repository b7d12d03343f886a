' Builds one SELECT that reads rows from JISY0933 for a single year and prefecture, joins insurer,
' prefecture, status and era tables to them, and hands the text to PrintExec under the report id
' "J07034印". The inputs come from shared variables (gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
' gikbn1), so these must be set before the call. Option Strict Off is what lets the Object
' returned by IIf be assigned to a Date without a cast.
Option Strict Off
Imports System.Web
Imports System.Web.Security.AntiXss
Imports System.Data.SqlClient
Imports System.Data.OleDb
Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page
    '--------------------------------------
    '         クラス変数（引数）
    '--------------------------------------
    '-----------------------------------------------------------------
    '（機能）中日程集計総括表
    Public Function J07034印_Print() As Boolean

        'SQL文の設定
        Dim sSQL As String = ""
        ' Each column gets an alias prefixed with its table alias, so identical names from
        ' different joins stay distinct, for example hm1.TNM and tm1.TNM become hm1_TNM and
        ' tm1_TNM.
        sSQL = "select "
        sSQL &= " tb1.NENDO as tb1_NENDO"
        sSQL &= ",tb1.TCD as tb1_TCD"
        sSQL &= ",tb1.HCD as tb1_HCD"
        sSQL &= ",tb1.J0011 as tb1_J0011"
        sSQL &= ",tb1.J0012 as tb1_J0012"
        sSQL &= ",tb1.J0013 as tb1_J0013"
        sSQL &= ",tb1.J0015 as tb1_J0015"
        sSQL &= ",tb1.J0016 as tb1_J0016"
        sSQL &= ",tb1.J0017 as tb1_J0017"
        sSQL &= ",tb1.J0018 as tb1_J0018"
        sSQL &= ",tb1.J0019 as tb1_J0019"
        sSQL &= ",tb1.J0021 as tb1_J0021"
        sSQL &= ",tb1.J0022 as tb1_J0022"
        sSQL &= ",tb1.J0023 as tb1_J0023"
        sSQL &= ",tb1.J0029 as tb1_J0029"
        sSQL &= ",tb1.J0025 as tb1_J0025"
        sSQL &= ",tb1.J0026 as tb1_J0026"
        sSQL &= ",tb1.J0027 as tb1_J0027"
        sSQL &= ",tb1.J0028 as tb1_J0028"
        sSQL &= ",tb1.J0031 as tb1_J0031"
        sSQL &= ",tb1.J0032 as tb1_J0032"
        sSQL &= ",tb1.J0033 as tb1_J0033"
        sSQL &= ",tb1.J0039 as tb1_J0039"
        sSQL &= ",tb1.J0035 as tb1_J0035"
        sSQL &= ",tb1.J0036 as tb1_J0036"
        sSQL &= ",tb1.J0037 as tb1_J0037"
        sSQL &= ",tb1.J0038 as tb1_J0038"
        sSQL &= ",tb1.J0041 as tb1_J0041"
        sSQL &= ",tb1.J0042 as tb1_J0042"
        sSQL &= ",tb1.J0043 as tb1_J0043"
        sSQL &= ",tb1.J0049 as tb1_J0049"
        sSQL &= ",tb1.J0045 as tb1_J0045"
        sSQL &= ",tb1.J0046 as tb1_J0046"
        sSQL &= ",tb1.J0047 as tb1_J0047"
        sSQL &= ",tb1.J0048 as tb1_J0048"
        sSQL &= ",tb1.J0051 as tb1_J0051"
        sSQL &= ",tb1.J0052 as tb1_J0052"
        sSQL &= ",tb1.J0053 as tb1_J0053"
        sSQL &= ",tb1.J0059 as tb1_J0059"
        sSQL &= ",tb1.J0055 as tb1_J0055"
        sSQL &= ",tb1.J0056 as tb1_J0056"
        sSQL &= ",tb1.J0057 as tb1_J0057"
        sSQL &= ",tb1.J0058 as tb1_J0058"
        sSQL &= ",tb1.J0061 as tb1_J0061"
        sSQL &= ",tb1.J0062 as tb1_J0062"
        sSQL &= ",tb1.J0071 as tb1_J0071"
        sSQL &= ",tb1.J0072 as tb1_J0072"
        sSQL &= ",tb1.J0073 as tb1_J0073"
        sSQL &= ",tb1.J0075 as tb1_J0075"
        sSQL &= ",tb1.J0076 as tb1_J0076"
        sSQL &= ",tb1.J0078 as tb1_J0078"
        sSQL &= ",tb1.J0079 as tb1_J0079"
        sSQL &= ",tb1.J0081 as tb1_J0081"
        sSQL &= ",tb1.J0082 as tb1_J0082"
        sSQL &= ",tb1.J0083 as tb1_J0083"
        sSQL &= ",tb1.J0085 as tb1_J0085"
        sSQL &= ",tb1.J0086 as tb1_J0086"
        sSQL &= ",tb1.J0088 as tb1_J0088"
        sSQL &= ",tb1.J0089 as tb1_J0089"
        sSQL &= ",tb1.J0091 as tb1_J0091"
        sSQL &= ",tb1.J0092 as tb1_J0092"
        sSQL &= ",tb1.J0093 as tb1_J0093"
        sSQL &= ",tb1.J0095 as tb1_J0095"
        sSQL &= ",tb1.J0096 as tb1_J0096"
        sSQL &= ",tb1.J0098 as tb1_J0098"
        sSQL &= ",tb1.J0099 as tb1_J0099"
        sSQL &= ",tb1.J0101 as tb1_J0101"
        sSQL &= ",tb1.J0102 as tb1_J0102"
        sSQL &= ",tb1.J0103 as tb1_J0103"
        sSQL &= ",tb1.J0105 as tb1_J0105"
        sSQL &= ",tb1.J0106 as tb1_J0106"
        sSQL &= ",tb1.J0108 as tb1_J0108"
        sSQL &= ",tb1.J0109 as tb1_J0109"
        sSQL &= ",tb1.J0111 as tb1_J0111"
        sSQL &= ",tb1.J0112 as tb1_J0112"
        sSQL &= ",tb1.J0113 as tb1_J0113"
        sSQL &= ",tb1.J0115 as tb1_J0115"
        sSQL &= ",tb1.J0116 as tb1_J0116"
        sSQL &= ",tb1.J0118 as tb1_J0118"
        sSQL &= ",tb1.J0119 as tb1_J0119"
        sSQL &= ",tb1.J0121 as tb1_J0121"
        sSQL &= ",tb1.J0122 as tb1_J0122"
        sSQL &= ",tb1.J0131 as tb1_J0131"
        sSQL &= ",tb1.J0132 as tb1_J0132"
        sSQL &= ",tb1.J0133 as tb1_J0133"
        sSQL &= ",tb1.J0139 as tb1_J0139"
        sSQL &= ",tb1.J0135 as tb1_J0135"
        sSQL &= ",tb1.J0136 as tb1_J0136"
        sSQL &= ",tb1.J0137 as tb1_J0137"
        sSQL &= ",tb1.J0138 as tb1_J0138"
        sSQL &= ",tb1.J0141 as tb1_J0141"
        sSQL &= ",tb1.J0142 as tb1_J0142"
        sSQL &= ",tb1.J0143 as tb1_J0143"
        sSQL &= ",tb1.J0149 as tb1_J0149"
        sSQL &= ",tb1.J0145 as tb1_J0145"
        sSQL &= ",tb1.J0146 as tb1_J0146"
        sSQL &= ",tb1.J0147 as tb1_J0147"
        sSQL &= ",tb1.J0148 as tb1_J0148"
        sSQL &= ",tb1.J0151 as tb1_J0151"
        sSQL &= ",tb1.J0152 as tb1_J0152"
        sSQL &= ",tb1.J0161 as tb1_J0161"
        sSQL &= ",tb1.J0162 as tb1_J0162"
        sSQL &= ",tb1.J0163 as tb1_J0163"
        sSQL &= ",tb1.J0165 as tb1_J0165"
        sSQL &= ",tb1.J0166 as tb1_J0166"
        sSQL &= ",tb1.J0167 as tb1_J0167"
        sSQL &= ",tb1.J0168 as tb1_J0168"
        sSQL &= ",tb1.J0169 as tb1_J0169"
        sSQL &= ",tb1.J0171 as tb1_J0171"
        sSQL &= ",tb1.J0172 as tb1_J0172"
        sSQL &= ",tb1.J0173 as tb1_J0173"
        sSQL &= ",tb1.J0175 as tb1_J0175"
        sSQL &= ",tb1.J0176 as tb1_J0176"
        sSQL &= ",tb1.J0177 as tb1_J0177"
        sSQL &= ",tb1.J0178 as tb1_J0178"
        sSQL &= ",tb1.J0179 as tb1_J0179"
        sSQL &= ",tb1.J0181 as tb1_J0181"
        sSQL &= ",tb1.J0182 as tb1_J0182"
        sSQL &= ",tb1.J0191 as tb1_J0191"
        sSQL &= ",tb1.J0192 as tb1_J0192"
        sSQL &= ",tb1.J0193 as tb1_J0193"
        sSQL &= ",tb1.J0001 as tb1_J0001"
        sSQL &= ", hm1.TNM as hm1_TNM"
        sSQL &= ", hm1.HNM as hm1_HNM"
        sSQL &= ", tm1.TNM as tm1_TNM"
        ' A positive oldhcd takes priority over hcd, and FM000 pads the result to three digits
        ' without a leading blank, so 7 becomes "007".
        sSQL &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sSQL &= ", jm1.印刷F as jm1_印刷F"
        sSQL &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' HH24 gives a 24-hour clock, so 2 p.m. reads 14:00:00.
        sSQL &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        sSQL &= ", gm1.GENGO as gm1_GENGO"
        sSQL &= ", gm1.SDATE as gm1_SDATE"
        sSQL &= ", gm2.GENGO as gm2_GENGO"
        sSQL &= ", gm2.SDATE as gm2_SDATE"
        sSQL &= ", gm3.GENGO as gm3_GENGO"
        sSQL &= ", gm3.SDATE as gm3_SDATE"
        ' And binds tighter than Or, so the test reads (1 to 299) or 0 or 999. Those numbers go
        ' back three months from gﾈﾝｹﾞﾂ and all others go back two, so May gives February for
        ' number 5 and March for number 300. IIf evaluates both DateAdd calls before it chooses
        ' one.
        Dim w_stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The date is turned into text by the default Date-to-string conversion of the current
        ' culture, not by the yyyyMMdd format that the GENGO joins use.
        sSQL &= ",'" & w_stuki & "' as stuki"
        '--------基本SQL
        sSQL &= " from JISY0933 as tb1"
        ' Left joins keep every JISY0933 row even when a master row is missing, and the master
        ' columns then come back null.
        sSQL &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sSQL &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The grouping removes duplicate 状況F rows. DIV='J' sits in the ON clause, so rows without
        ' a status still appear. If one key has several distinct status combinations, the tb1 row
        ' appears once for each of them.
        sSQL &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' None of the GENGO joins refers to tb1. Each one picks the era whose SDATE to EDATE range
        ' contains a fixed date, compared as yyyyMMdd text, which sorts in date order. A missing
        ' match gives nulls, and two matches would double the rows. gm1 uses gﾈﾝﾄﾞ.
        sSQL &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' gm2 finds the era that contains gﾈﾝｹﾞﾂ.
        sSQL &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' gm3 finds the era that contains the shifted month w_stuki, so it can differ from gm2
        ' when the shift crosses an era boundary.
        sSQL &= " left join GENGO as gm3 on gm3.SDATE <= '" & w_stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & w_stuki.ToString("yyyyMMdd") & "'"
        '------------------------------------
        '抽出条件
        '------------------------------------
        sSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and " & " (" _
               & "(tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and   " & gikbn1.ToString & " = 0)" _
               & " or ( (select SEL from 保険者マスタ" _
               & " where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1" _
               & "  and   " & gikbn1.ToString & "= 1))" _
               & "  and  tb1.HCD between 001 and 299"
        '------------------------------------
        '並び順
        '------------------------------------
        sSQL &= " order by tb1.hcd"

        ' The filter above keeps one year and one prefecture. With gikbn1 = 0 it keeps only the
        ' insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, with gikbn1 = 1 it keeps every insurer whose master SEL is 1, and
        ' with any other value it keeps no rows. HCD must also lie between 1 and 299.
        sSQL &= ";"
        Try
            ' True is returned only when PrintExec reports True. Otherwise the function ends
            ' without a Return and yields the Boolean default, False.
            If PrintExec("J07034印", sSQL) = True Then

                Return True
            End If

        Catch ex As Exception
            ' The report id is prefixed to the message so the caller can tell which report failed,
            ' and the original exception is kept as the inner exception.
            Throw New Exception("J07034印" & ex.Message, ex)
        End Try

    End Function

End Class
