' Builds one SQL query over the JISY0923 rows for the selected year and prefecture, joining the
' insurer and prefecture masters, the 'J' status record and three era rows, and passes it to
' PrintExec under the report id "J07024印". Every selection input comes from the shared g-prefixed
' values, so they must be set before this runs. Success is reported only through PrintExec's
' result, and any exception is rethrown tagged with the report id.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns True only when PrintExec succeeds; the result is assigned through the function name
    ''' instead of Return.
    ''' </summary>
    Public Function J07024印_Print() As Boolean

        ' Starts as False so that a False from PrintExec, which skips the assignment below, is
        ' what the caller gets.
        J07024印_Print = False

        'SQL文編集
        Dim PrintSql As String = ""
        ' Each selected column is aliased with its source table prefix (tb1_, hm1_, tm1_, jm1_,
        ' gm1_ and so on), so names stay unique across the joined tables.
        PrintSql = "select "
        PrintSql = PrintSql & " tb1.NENDO as tb1_NENDO"
        PrintSql = PrintSql & ",tb1.TCD as tb1_TCD"
        PrintSql = PrintSql & ",tb1.HCD as tb1_HCD"
        PrintSql = PrintSql & ",tb1.J0011 as tb1_J0011"
        PrintSql = PrintSql & ",tb1.J0012 as tb1_J0012"
        PrintSql = PrintSql & ",tb1.J0013 as tb1_J0013"
        PrintSql = PrintSql & ",tb1.J0015 as tb1_J0015"
        PrintSql = PrintSql & ",tb1.J0016 as tb1_J0016"
        PrintSql = PrintSql & ",tb1.J0017 as tb1_J0017"
        PrintSql = PrintSql & ",tb1.J0018 as tb1_J0018"
        PrintSql = PrintSql & ",tb1.J0019 as tb1_J0019"
        PrintSql = PrintSql & ",tb1.J0021 as tb1_J0021"
        PrintSql = PrintSql & ",tb1.J0022 as tb1_J0022"
        PrintSql = PrintSql & ",tb1.J0023 as tb1_J0023"
        PrintSql = PrintSql & ",tb1.J0029 as tb1_J0029"
        PrintSql = PrintSql & ",tb1.J0025 as tb1_J0025"
        PrintSql = PrintSql & ",tb1.J0026 as tb1_J0026"
        PrintSql = PrintSql & ",tb1.J0027 as tb1_J0027"
        PrintSql = PrintSql & ",tb1.J0028 as tb1_J0028"
        PrintSql = PrintSql & ",tb1.J0031 as tb1_J0031"
        PrintSql = PrintSql & ",tb1.J0032 as tb1_J0032"
        PrintSql = PrintSql & ",tb1.J0033 as tb1_J0033"
        PrintSql = PrintSql & ",tb1.J0039 as tb1_J0039"
        PrintSql = PrintSql & ",tb1.J0035 as tb1_J0035"
        PrintSql = PrintSql & ",tb1.J0036 as tb1_J0036"
        PrintSql = PrintSql & ",tb1.J0037 as tb1_J0037"
        PrintSql = PrintSql & ",tb1.J0038 as tb1_J0038"
        PrintSql = PrintSql & ",tb1.J0041 as tb1_J0041"
        PrintSql = PrintSql & ",tb1.J0042 as tb1_J0042"
        PrintSql = PrintSql & ",tb1.J0043 as tb1_J0043"
        PrintSql = PrintSql & ",tb1.J0049 as tb1_J0049"
        PrintSql = PrintSql & ",tb1.J0045 as tb1_J0045"
        PrintSql = PrintSql & ",tb1.J0046 as tb1_J0046"
        PrintSql = PrintSql & ",tb1.J0047 as tb1_J0047"
        PrintSql = PrintSql & ",tb1.J0048 as tb1_J0048"
        PrintSql = PrintSql & ",tb1.J0051 as tb1_J0051"
        PrintSql = PrintSql & ",tb1.J0052 as tb1_J0052"
        PrintSql = PrintSql & ",tb1.J0053 as tb1_J0053"
        PrintSql = PrintSql & ",tb1.J0059 as tb1_J0059"
        PrintSql = PrintSql & ",tb1.J0055 as tb1_J0055"
        PrintSql = PrintSql & ",tb1.J0056 as tb1_J0056"
        PrintSql = PrintSql & ",tb1.J0057 as tb1_J0057"
        PrintSql = PrintSql & ",tb1.J0058 as tb1_J0058"
        PrintSql = PrintSql & ",tb1.J0061 as tb1_J0061"
        PrintSql = PrintSql & ",tb1.J0062 as tb1_J0062"
        PrintSql = PrintSql & ",tb1.J0071 as tb1_J0071"
        PrintSql = PrintSql & ",tb1.J0072 as tb1_J0072"
        PrintSql = PrintSql & ",tb1.J0073 as tb1_J0073"
        PrintSql = PrintSql & ",tb1.J0075 as tb1_J0075"
        PrintSql = PrintSql & ",tb1.J0076 as tb1_J0076"
        PrintSql = PrintSql & ",tb1.J0078 as tb1_J0078"
        PrintSql = PrintSql & ",tb1.J0079 as tb1_J0079"
        PrintSql = PrintSql & ",tb1.J0081 as tb1_J0081"
        PrintSql = PrintSql & ",tb1.J0082 as tb1_J0082"
        PrintSql = PrintSql & ",tb1.J0083 as tb1_J0083"
        PrintSql = PrintSql & ",tb1.J0085 as tb1_J0085"
        PrintSql = PrintSql & ",tb1.J0086 as tb1_J0086"
        PrintSql = PrintSql & ",tb1.J0088 as tb1_J0088"
        PrintSql = PrintSql & ",tb1.J0089 as tb1_J0089"
        PrintSql = PrintSql & ",tb1.J0091 as tb1_J0091"
        PrintSql = PrintSql & ",tb1.J0092 as tb1_J0092"
        PrintSql = PrintSql & ",tb1.J0093 as tb1_J0093"
        PrintSql = PrintSql & ",tb1.J0095 as tb1_J0095"
        PrintSql = PrintSql & ",tb1.J0096 as tb1_J0096"
        PrintSql = PrintSql & ",tb1.J0098 as tb1_J0098"
        PrintSql = PrintSql & ",tb1.J0099 as tb1_J0099"
        PrintSql = PrintSql & ",tb1.J0101 as tb1_J0101"
        PrintSql = PrintSql & ",tb1.J0102 as tb1_J0102"
        PrintSql = PrintSql & ",tb1.J0103 as tb1_J0103"
        PrintSql = PrintSql & ",tb1.J0105 as tb1_J0105"
        PrintSql = PrintSql & ",tb1.J0106 as tb1_J0106"
        PrintSql = PrintSql & ",tb1.J0108 as tb1_J0108"
        PrintSql = PrintSql & ",tb1.J0109 as tb1_J0109"
        PrintSql = PrintSql & ",tb1.J0111 as tb1_J0111"
        PrintSql = PrintSql & ",tb1.J0112 as tb1_J0112"
        PrintSql = PrintSql & ",tb1.J0113 as tb1_J0113"
        PrintSql = PrintSql & ",tb1.J0115 as tb1_J0115"
        PrintSql = PrintSql & ",tb1.J0116 as tb1_J0116"
        PrintSql = PrintSql & ",tb1.J0118 as tb1_J0118"
        PrintSql = PrintSql & ",tb1.J0119 as tb1_J0119"
        PrintSql = PrintSql & ",tb1.J0121 as tb1_J0121"
        PrintSql = PrintSql & ",tb1.J0122 as tb1_J0122"
        PrintSql = PrintSql & ",tb1.J0131 as tb1_J0131"
        PrintSql = PrintSql & ",tb1.J0132 as tb1_J0132"
        PrintSql = PrintSql & ",tb1.J0133 as tb1_J0133"
        PrintSql = PrintSql & ",tb1.J0139 as tb1_J0139"
        PrintSql = PrintSql & ",tb1.J0135 as tb1_J0135"
        PrintSql = PrintSql & ",tb1.J0136 as tb1_J0136"
        PrintSql = PrintSql & ",tb1.J0137 as tb1_J0137"
        PrintSql = PrintSql & ",tb1.J0138 as tb1_J0138"
        PrintSql = PrintSql & ",tb1.J0141 as tb1_J0141"
        PrintSql = PrintSql & ",tb1.J0142 as tb1_J0142"
        PrintSql = PrintSql & ",tb1.J0143 as tb1_J0143"
        PrintSql = PrintSql & ",tb1.J0149 as tb1_J0149"
        PrintSql = PrintSql & ",tb1.J0145 as tb1_J0145"
        PrintSql = PrintSql & ",tb1.J0146 as tb1_J0146"
        PrintSql = PrintSql & ",tb1.J0147 as tb1_J0147"
        PrintSql = PrintSql & ",tb1.J0148 as tb1_J0148"
        PrintSql = PrintSql & ",tb1.J0151 as tb1_J0151"
        PrintSql = PrintSql & ",tb1.J0152 as tb1_J0152"
        PrintSql = PrintSql & ",tb1.J0161 as tb1_J0161"
        PrintSql = PrintSql & ",tb1.J0162 as tb1_J0162"
        PrintSql = PrintSql & ",tb1.J0163 as tb1_J0163"
        PrintSql = PrintSql & ",tb1.J0165 as tb1_J0165"
        PrintSql = PrintSql & ",tb1.J0166 as tb1_J0166"
        PrintSql = PrintSql & ",tb1.J0167 as tb1_J0167"
        PrintSql = PrintSql & ",tb1.J0168 as tb1_J0168"
        PrintSql = PrintSql & ",tb1.J0169 as tb1_J0169"
        PrintSql = PrintSql & ",tb1.J0171 as tb1_J0171"
        PrintSql = PrintSql & ",tb1.J0172 as tb1_J0172"
        PrintSql = PrintSql & ",tb1.J0173 as tb1_J0173"
        PrintSql = PrintSql & ",tb1.J0175 as tb1_J0175"
        PrintSql = PrintSql & ",tb1.J0176 as tb1_J0176"
        PrintSql = PrintSql & ",tb1.J0177 as tb1_J0177"
        PrintSql = PrintSql & ",tb1.J0178 as tb1_J0178"
        PrintSql = PrintSql & ",tb1.J0179 as tb1_J0179"
        PrintSql = PrintSql & ",tb1.J0181 as tb1_J0181"
        PrintSql = PrintSql & ",tb1.J0182 as tb1_J0182"
        PrintSql = PrintSql & ",tb1.J0191 as tb1_J0191"
        PrintSql = PrintSql & ",tb1.J0192 as tb1_J0192"
        PrintSql = PrintSql & ",tb1.J0193 as tb1_J0193"
        PrintSql = PrintSql & ",tb1.J0001 as tb1_J0001"
        PrintSql = PrintSql & ", hm1.TNM as hm1_TNM"
        PrintSql = PrintSql & ", hm1.HNM as hm1_HNM"
        PrintSql = PrintSql & ", tm1.TNM as tm1_TNM"
        ' Shows the insurer code from oldhcd when it is positive and from hcd otherwise, as three
        ' zero-padded digits. For example, oldhcd 0 with hcd 7 gives "007", and oldhcd 12 gives
        ' "012".
        PrintSql = PrintSql & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        PrintSql = PrintSql & ", jm1.印刷F as jm1_印刷F"
        PrintSql = PrintSql & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is returned as a 24-hour HH:MI:SS string rather than as a raw time value.
        PrintSql = PrintSql & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' The three GENGO joins supply the era name and start date for gﾈﾝﾄﾞ (gm1), gﾈﾝｹﾞﾂ (gm2)
        ' and the computed stuki date (gm3).
        PrintSql = PrintSql & ", gm1.GENGO as gm1_GENGO"
        PrintSql = PrintSql & ", gm1.SDATE as gm1_SDATE"
        PrintSql = PrintSql & ", gm2.GENGO as gm2_GENGO"
        PrintSql = PrintSql & ", gm2.SDATE as gm2_SDATE"
        PrintSql = PrintSql & ", gm3.GENGO as gm3_GENGO"
        PrintSql = PrintSql & ", gm3.SDATE as gm3_SDATE"
        Dim stuki As Date
        ' stuki goes back three months from gﾈﾝｹﾞﾂ when the insurer number is 0, 999 or within
        ' 1–299, and two months otherwise. From month 5, insurer 150 gives month 2 and insurer 350
        ' gives month 3. Month 2 less three months lands in month 11 of the previous year. IIf
        ' evaluates both DateAdd calls before choosing one.
        stuki = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The computed date is added as a constant column, so every result row carries the same
        ' stuki value.
        PrintSql = PrintSql & ",'" & stuki & "' as stuki"
        PrintSql = PrintSql & " from JISY0923 as tb1"
        PrintSql = PrintSql & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        PrintSql = PrintSql & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping by every selected column leaves one row per distinct status combination.
        ' Because DIV='J' sits in the ON clause, data rows without a matching status still appear,
        ' with null status columns.
        PrintSql = PrintSql & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' An era row matches when the date falls inside its SDATE–EDATE range. The dates are
        ' compared as yyyyMMdd strings, which sort in the same order as the dates. If no era
        ' matches, its columns come back null.
        PrintSql = PrintSql & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        PrintSql = PrintSql & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        PrintSql = PrintSql & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        ' When gikbn1 is 0, only the chosen insurer's rows are kept. When gikbn1 is 1, every
        ' insurer whose master SEL is 1 is kept. In both cases HCD must also lie within 1–299. The
        ' scalar subquery must yield at most one master row per TCD/HCD pair, or the query fails.
        PrintSql = PrintSql & " " & " where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString() & "= 1))  and  tb1.HCD between 001 and 299"
        ' Rows come out in insurer-code order.
        PrintSql = PrintSql & " order by tb1.hcd"
        PrintSql = PrintSql & ";"

        'データセット作成
        Try
            ' PrintExec receives the report id and the finished SQL; only a True result from it
            ' marks success.
            If PrintExec("J07024印", PrintSql) = True Then
                J07024印_Print = True
            End If

        Catch ex As Exception
            ' The report id is joined straight onto the message with no separator, and the caught
            ' exception is kept as InnerException.
            Throw New Exception("J07024印" & ex.Message, ex)
        End Try

    End Function

End Class
