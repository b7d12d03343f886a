' Prints report J07041印 by building one SQL statement over JISY0814 and passing it, with the
' report name, to PrintExec. The statement reads the current selection at call time, so those
' values must be set before the call: fiscal year gﾈﾝﾄﾞ, month gﾈﾝｹﾞﾂ, prefecture, insurer number
' and the gikbn1 mode. Master tables supply names, a status subquery supplies print and check
' details, and three GENGO lookups supply the era for the year, the month and a derived lagged
' month. The boolean result follows PrintExec, and any exception is rethrown with the report name
' added.
Imports System.Data.OleDb
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

#Region " J07041印 "
    ''' <summary>
    ''' Starts as False and becomes True only when PrintExec returns True. Because the SQL is built
    ''' by concatenation, each appended piece must begin with a space or comma to keep tokens apart.
    ''' </summary>
    Public Function J07041印_Print() As Boolean
        J07041印_Print = False
        Dim strSQL As String = ""
        ' Every column gets an alias with a table prefix (tb1_, hm1_, tm1_, jm1_, gm1_ to gm3_),
        ' so same-named columns such as TNM from hm1 and tm1 come back as separate fields.
        ' Renaming an alias changes the field name that PrintExec receives.
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.J0011 as tb1_J0011"
        strSQL = strSQL & ",tb1.J0012 as tb1_J0012"
        strSQL = strSQL & ",tb1.J0013 as tb1_J0013"
        strSQL = strSQL & ",tb1.J0015 as tb1_J0015"
        strSQL = strSQL & ",tb1.J0016 as tb1_J0016"
        strSQL = strSQL & ",tb1.J0017 as tb1_J0017"
        strSQL = strSQL & ",tb1.J0018 as tb1_J0018"
        strSQL = strSQL & ",tb1.J0019 as tb1_J0019"
        strSQL = strSQL & ",tb1.J0021 as tb1_J0021"
        strSQL = strSQL & ",tb1.J0022 as tb1_J0022"
        strSQL = strSQL & ",tb1.J0023 as tb1_J0023"
        strSQL = strSQL & ",tb1.J0029 as tb1_J0029"
        strSQL = strSQL & ",tb1.J0025 as tb1_J0025"
        strSQL = strSQL & ",tb1.J0026 as tb1_J0026"
        strSQL = strSQL & ",tb1.J0027 as tb1_J0027"
        strSQL = strSQL & ",tb1.J0028 as tb1_J0028"
        strSQL = strSQL & ",tb1.J0031 as tb1_J0031"
        strSQL = strSQL & ",tb1.J0032 as tb1_J0032"
        strSQL = strSQL & ",tb1.J0033 as tb1_J0033"
        strSQL = strSQL & ",tb1.J0039 as tb1_J0039"
        strSQL = strSQL & ",tb1.J0035 as tb1_J0035"
        strSQL = strSQL & ",tb1.J0036 as tb1_J0036"
        strSQL = strSQL & ",tb1.J0037 as tb1_J0037"
        strSQL = strSQL & ",tb1.J0038 as tb1_J0038"
        strSQL = strSQL & ",tb1.J0041 as tb1_J0041"
        strSQL = strSQL & ",tb1.J0042 as tb1_J0042"
        strSQL = strSQL & ",tb1.J0043 as tb1_J0043"
        strSQL = strSQL & ",tb1.J0049 as tb1_J0049"
        strSQL = strSQL & ",tb1.J0045 as tb1_J0045"
        strSQL = strSQL & ",tb1.J0046 as tb1_J0046"
        strSQL = strSQL & ",tb1.J0047 as tb1_J0047"
        strSQL = strSQL & ",tb1.J0048 as tb1_J0048"
        strSQL = strSQL & ",tb1.J0051 as tb1_J0051"
        strSQL = strSQL & ",tb1.J0052 as tb1_J0052"
        strSQL = strSQL & ",tb1.J0053 as tb1_J0053"
        strSQL = strSQL & ",tb1.J0059 as tb1_J0059"
        strSQL = strSQL & ",tb1.J0055 as tb1_J0055"
        strSQL = strSQL & ",tb1.J0056 as tb1_J0056"
        strSQL = strSQL & ",tb1.J0057 as tb1_J0057"
        strSQL = strSQL & ",tb1.J0058 as tb1_J0058"
        strSQL = strSQL & ",tb1.J0061 as tb1_J0061"
        strSQL = strSQL & ",tb1.J0062 as tb1_J0062"
        strSQL = strSQL & ",tb1.J0071 as tb1_J0071"
        strSQL = strSQL & ",tb1.J0072 as tb1_J0072"
        strSQL = strSQL & ",tb1.J0073 as tb1_J0073"
        strSQL = strSQL & ",tb1.J0075 as tb1_J0075"
        strSQL = strSQL & ",tb1.J0076 as tb1_J0076"
        strSQL = strSQL & ",tb1.J0078 as tb1_J0078"
        strSQL = strSQL & ",tb1.J0079 as tb1_J0079"
        strSQL = strSQL & ",tb1.J0081 as tb1_J0081"
        strSQL = strSQL & ",tb1.J0082 as tb1_J0082"
        strSQL = strSQL & ",tb1.J0083 as tb1_J0083"
        strSQL = strSQL & ",tb1.J0085 as tb1_J0085"
        strSQL = strSQL & ",tb1.J0086 as tb1_J0086"
        strSQL = strSQL & ",tb1.J0088 as tb1_J0088"
        strSQL = strSQL & ",tb1.J0089 as tb1_J0089"
        strSQL = strSQL & ",tb1.J0091 as tb1_J0091"
        strSQL = strSQL & ",tb1.J0092 as tb1_J0092"
        strSQL = strSQL & ",tb1.J0093 as tb1_J0093"
        strSQL = strSQL & ",tb1.J0095 as tb1_J0095"
        strSQL = strSQL & ",tb1.J0096 as tb1_J0096"
        strSQL = strSQL & ",tb1.J0098 as tb1_J0098"
        strSQL = strSQL & ",tb1.J0099 as tb1_J0099"
        strSQL = strSQL & ",tb1.J0101 as tb1_J0101"
        strSQL = strSQL & ",tb1.J0102 as tb1_J0102"
        strSQL = strSQL & ",tb1.J0103 as tb1_J0103"
        strSQL = strSQL & ",tb1.J0105 as tb1_J0105"
        strSQL = strSQL & ",tb1.J0106 as tb1_J0106"
        strSQL = strSQL & ",tb1.J0108 as tb1_J0108"
        strSQL = strSQL & ",tb1.J0109 as tb1_J0109"
        strSQL = strSQL & ",tb1.J0111 as tb1_J0111"
        strSQL = strSQL & ",tb1.J0112 as tb1_J0112"
        strSQL = strSQL & ",tb1.J0113 as tb1_J0113"
        strSQL = strSQL & ",tb1.J0115 as tb1_J0115"
        strSQL = strSQL & ",tb1.J0116 as tb1_J0116"
        strSQL = strSQL & ",tb1.J0118 as tb1_J0118"
        strSQL = strSQL & ",tb1.J0119 as tb1_J0119"
        strSQL = strSQL & ",tb1.J0121 as tb1_J0121"
        strSQL = strSQL & ",tb1.J0122 as tb1_J0122"
        strSQL = strSQL & ",tb1.J0131 as tb1_J0131"
        strSQL = strSQL & ",tb1.J0132 as tb1_J0132"
        strSQL = strSQL & ",tb1.J0133 as tb1_J0133"
        strSQL = strSQL & ",tb1.J0139 as tb1_J0139"
        strSQL = strSQL & ",tb1.J0135 as tb1_J0135"
        strSQL = strSQL & ",tb1.J0136 as tb1_J0136"
        strSQL = strSQL & ",tb1.J0137 as tb1_J0137"
        strSQL = strSQL & ",tb1.J0138 as tb1_J0138"
        strSQL = strSQL & ",tb1.J0141 as tb1_J0141"
        strSQL = strSQL & ",tb1.J0142 as tb1_J0142"
        strSQL = strSQL & ",tb1.J0143 as tb1_J0143"
        strSQL = strSQL & ",tb1.J0149 as tb1_J0149"
        strSQL = strSQL & ",tb1.J0145 as tb1_J0145"
        strSQL = strSQL & ",tb1.J0146 as tb1_J0146"
        strSQL = strSQL & ",tb1.J0147 as tb1_J0147"
        strSQL = strSQL & ",tb1.J0148 as tb1_J0148"
        strSQL = strSQL & ",tb1.J0151 as tb1_J0151"
        strSQL = strSQL & ",tb1.J0152 as tb1_J0152"
        strSQL = strSQL & ",tb1.J0161 as tb1_J0161"
        strSQL = strSQL & ",tb1.J0162 as tb1_J0162"
        strSQL = strSQL & ",tb1.J0163 as tb1_J0163"
        strSQL = strSQL & ",tb1.J0165 as tb1_J0165"
        strSQL = strSQL & ",tb1.J0166 as tb1_J0166"
        strSQL = strSQL & ",tb1.J0167 as tb1_J0167"
        strSQL = strSQL & ",tb1.J0168 as tb1_J0168"
        strSQL = strSQL & ",tb1.J0169 as tb1_J0169"
        strSQL = strSQL & ",tb1.J0171 as tb1_J0171"
        strSQL = strSQL & ",tb1.J0172 as tb1_J0172"
        strSQL = strSQL & ",tb1.J0173 as tb1_J0173"
        strSQL = strSQL & ",tb1.J0175 as tb1_J0175"
        strSQL = strSQL & ",tb1.J0176 as tb1_J0176"
        strSQL = strSQL & ",tb1.J0177 as tb1_J0177"
        strSQL = strSQL & ",tb1.J0178 as tb1_J0178"
        strSQL = strSQL & ",tb1.J0179 as tb1_J0179"
        strSQL = strSQL & ",tb1.J0181 as tb1_J0181"
        strSQL = strSQL & ",tb1.J0182 as tb1_J0182"
        strSQL = strSQL & ",tb1.J0191 as tb1_J0191"
        strSQL = strSQL & ",tb1.J0192 as tb1_J0192"
        strSQL = strSQL & ",tb1.J0193 as tb1_J0193"
        strSQL = strSQL & ",tb1.J0001 as tb1_J0001"
        strSQL = strSQL & ",tb1.J0063 as tb1_J0063"
        strSQL = strSQL & ",tb1.J0123 as tb1_J0123"

        strSQL = strSQL & ", hm1.TNM as hm1_TNM"
        strSQL = strSQL & ", hm1.HNM as hm1_HNM"
        strSQL = strSQL & ", tm1.TNM as tm1_TNM"
        ' Shows the old insurer code when it is positive and otherwise the current one,
        ' zero-padded to three digits by FM000. An oldhcd of 7 gives '007', while an oldhcd of 0
        ' or NULL fails the > 0 test and falls back to hcd.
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

        '----月検索条件用の変数
        Dim stuki As Date   '検索条件月（月遅れデータ抽出用）
        ' Lagged month for late data. Insurer numbers 0, 1 to 299 and 999 look back three months
        ' from gﾈﾝｹﾞﾂ, and all others look back two. For a June month, insurer 150 yields March
        ' and insurer 300 yields April. IIf evaluates both DateAdd calls and returns Object, which
        ' is converted back to Date here.
        stuki = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0) Or (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999), DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        ' The lagged month goes in as a string literal through the default Date-to-string
        ' conversion. Its text therefore follows the current culture, and it comes back as the
        ' same stuki column on every row.
        strSQL = strSQL & ",'" & stuki & "' as stuki"

        strSQL = strSQL & " from JISY0814 as tb1"
        strSQL = strSQL & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL = strSQL & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The grouped subquery yields each distinct status combination once. Because DIV='J' is in
        ' the join condition, tb1 rows without a J status still appear with NULL jm1 fields.
        ' Several distinct J statuses for one year, prefecture and insurer repeat that tb1 row.
        strSQL = strSQL & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' Each GENGO join picks the era whose SDATE to EDATE range contains the date written as
        ' yyyyMMdd text. This fixed-width form makes string comparison follow date order. When no
        ' range matches, the era columns are NULL.
        strSQL = strSQL & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'" '### 2015/04/01
        strSQL = strSQL & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'" '### 2015/04/01
        strSQL = strSQL & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'" '### 2015/04/01
        ' NENDO is compared with gﾈﾝﾄﾞ through the default string conversion, not the yyyyMMdd
        ' form used in the era joins.
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " '### 2015/04/01
        strSQL = strSQL & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' gikbn1 chooses the mode. A value of 0 restricts the report to the single insurer
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 takes every insurer whose master row has SEL = 1, and any other value
        ' matches no rows. The correlated subquery must return at most one row per TCD and HCD.
        strSQL = strSQL & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 " & " and   " & gikbn1.ToString & "= 1)) "
        ' In either mode, only insurer codes 1 through 887 are kept; the literal 001 is read as
        ' the number 1.
        strSQL = strSQL & " and  tb1.HCD between 001 and 887" '###2016/07/08

        ' Rows reach PrintExec in insurer code order.
        strSQL = strSQL & " order by tb1.hcd"

        strSQL = strSQL & ";"

        Try
            If PrintExec("J07041印", strSQL) = True Then
                J07041印_Print = True
            End If


        Catch ex As Exception
            ' The new message puts the report name directly before the original message with no
            ' separator, and the original exception is kept as InnerException.
            Throw New Exception("J07041印" & ex.Message, ex)
        End Try
    End Function

#End Region

End Class
