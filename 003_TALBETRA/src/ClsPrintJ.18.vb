' Builds and runs the report query for the J07021印 print job in the ClsPrintJ page class.
' J07021印_Print reads the shared values gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gikbn1, so
' they must be set before the call. From them it builds one SQL string that selects JISY0812 rows
' for one NENDO and TCD. It attaches names from the master tables, a status row from 状況F and era
' rows from GENGO for three dates, then hands the text to PrintExec under the job name.
Imports System.Data.SqlClient
Imports System.Linq
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls


Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

#Region "J07021印刷用"
    '健診状況FデータからDW作成
    Public Function J07021印_Print() As Boolean

        ' Stays False unless PrintExec reports success, so a False return without an exception
        ' means PrintExec itself returned False.
        J07021印_Print = False

        Dim SQL As String = ""

        ' Every column gets a prefix naming its source alias: tb1_ here, and hm1_, tm1_, jm1_ and
        ' gm1_ to gm3_ below. Without this, hm1.TNM and tm1.TNM would both come back as TNM.
        ' Renaming or dropping an alias changes the column set PrintExec receives.
        SQL = "select "
        SQL = SQL & " tb1.NENDO as tb1_NENDO"
        SQL = SQL & ",tb1.TCD as tb1_TCD"
        SQL = SQL & ",tb1.HCD as tb1_HCD"
        SQL = SQL & ",tb1.J0011 as tb1_J0011"
        SQL = SQL & ",tb1.J0012 as tb1_J0012"
        SQL = SQL & ",tb1.J0013 as tb1_J0013"
        SQL = SQL & ",tb1.J0015 as tb1_J0015"
        SQL = SQL & ",tb1.J0016 as tb1_J0016"
        SQL = SQL & ",tb1.J0017 as tb1_J0017"
        SQL = SQL & ",tb1.J0018 as tb1_J0018"
        SQL = SQL & ",tb1.J0019 as tb1_J0019"
        SQL = SQL & ",tb1.J0021 as tb1_J0021"
        SQL = SQL & ",tb1.J0022 as tb1_J0022"
        SQL = SQL & ",tb1.J0023 as tb1_J0023"
        SQL = SQL & ",tb1.J0029 as tb1_J0029"
        SQL = SQL & ",tb1.J0025 as tb1_J0025"
        SQL = SQL & ",tb1.J0026 as tb1_J0026"
        SQL = SQL & ",tb1.J0027 as tb1_J0027"
        SQL = SQL & ",tb1.J0028 as tb1_J0028"
        SQL = SQL & ",tb1.J0031 as tb1_J0031"
        SQL = SQL & ",tb1.J0032 as tb1_J0032"
        SQL = SQL & ",tb1.J0033 as tb1_J0033"
        SQL = SQL & ",tb1.J0039 as tb1_J0039"
        SQL = SQL & ",tb1.J0035 as tb1_J0035"
        SQL = SQL & ",tb1.J0036 as tb1_J0036"
        SQL = SQL & ",tb1.J0037 as tb1_J0037"
        SQL = SQL & ",tb1.J0038 as tb1_J0038"
        SQL = SQL & ",tb1.J0041 as tb1_J0041"
        SQL = SQL & ",tb1.J0042 as tb1_J0042"
        SQL = SQL & ",tb1.J0043 as tb1_J0043"
        SQL = SQL & ",tb1.J0049 as tb1_J0049"
        SQL = SQL & ",tb1.J0045 as tb1_J0045"
        SQL = SQL & ",tb1.J0046 as tb1_J0046"
        SQL = SQL & ",tb1.J0047 as tb1_J0047"
        SQL = SQL & ",tb1.J0048 as tb1_J0048"
        SQL = SQL & ",tb1.J0051 as tb1_J0051"
        SQL = SQL & ",tb1.J0052 as tb1_J0052"
        SQL = SQL & ",tb1.J0053 as tb1_J0053"
        SQL = SQL & ",tb1.J0059 as tb1_J0059"
        SQL = SQL & ",tb1.J0055 as tb1_J0055"
        SQL = SQL & ",tb1.J0056 as tb1_J0056"
        SQL = SQL & ",tb1.J0057 as tb1_J0057"
        SQL = SQL & ",tb1.J0058 as tb1_J0058"
        SQL = SQL & ",tb1.J0061 as tb1_J0061"
        SQL = SQL & ",tb1.J0062 as tb1_J0062"
        SQL = SQL & ",tb1.J0071 as tb1_J0071"
        SQL = SQL & ",tb1.J0072 as tb1_J0072"
        SQL = SQL & ",tb1.J0073 as tb1_J0073"
        SQL = SQL & ",tb1.J0075 as tb1_J0075"
        SQL = SQL & ",tb1.J0076 as tb1_J0076"
        SQL = SQL & ",tb1.J0078 as tb1_J0078"
        SQL = SQL & ",tb1.J0079 as tb1_J0079"
        SQL = SQL & ",tb1.J0081 as tb1_J0081"
        SQL = SQL & ",tb1.J0082 as tb1_J0082"
        SQL = SQL & ",tb1.J0083 as tb1_J0083"
        SQL = SQL & ",tb1.J0085 as tb1_J0085"
        SQL = SQL & ",tb1.J0086 as tb1_J0086"
        SQL = SQL & ",tb1.J0088 as tb1_J0088"
        SQL = SQL & ",tb1.J0089 as tb1_J0089"
        SQL = SQL & ",tb1.J0091 as tb1_J0091"
        SQL = SQL & ",tb1.J0092 as tb1_J0092"
        SQL = SQL & ",tb1.J0093 as tb1_J0093"
        SQL = SQL & ",tb1.J0095 as tb1_J0095"
        SQL = SQL & ",tb1.J0096 as tb1_J0096"
        SQL = SQL & ",tb1.J0098 as tb1_J0098"
        SQL = SQL & ",tb1.J0099 as tb1_J0099"
        SQL = SQL & ",tb1.J0101 as tb1_J0101"
        SQL = SQL & ",tb1.J0102 as tb1_J0102"
        SQL = SQL & ",tb1.J0103 as tb1_J0103"
        SQL = SQL & ",tb1.J0105 as tb1_J0105"
        SQL = SQL & ",tb1.J0106 as tb1_J0106"
        SQL = SQL & ",tb1.J0108 as tb1_J0108"
        SQL = SQL & ",tb1.J0109 as tb1_J0109"
        SQL = SQL & ",tb1.J0111 as tb1_J0111"
        SQL = SQL & ",tb1.J0112 as tb1_J0112"
        SQL = SQL & ",tb1.J0113 as tb1_J0113"
        SQL = SQL & ",tb1.J0115 as tb1_J0115"
        SQL = SQL & ",tb1.J0116 as tb1_J0116"
        SQL = SQL & ",tb1.J0118 as tb1_J0118"
        SQL = SQL & ",tb1.J0119 as tb1_J0119"
        SQL = SQL & ",tb1.J0121 as tb1_J0121"
        SQL = SQL & ",tb1.J0122 as tb1_J0122"
        SQL = SQL & ",tb1.J0131 as tb1_J0131"
        SQL = SQL & ",tb1.J0132 as tb1_J0132"
        SQL = SQL & ",tb1.J0133 as tb1_J0133"
        SQL = SQL & ",tb1.J0139 as tb1_J0139"
        SQL = SQL & ",tb1.J0135 as tb1_J0135"
        SQL = SQL & ",tb1.J0136 as tb1_J0136"
        SQL = SQL & ",tb1.J0137 as tb1_J0137"
        SQL = SQL & ",tb1.J0138 as tb1_J0138"
        SQL = SQL & ",tb1.J0141 as tb1_J0141"
        SQL = SQL & ",tb1.J0142 as tb1_J0142"
        SQL = SQL & ",tb1.J0143 as tb1_J0143"
        SQL = SQL & ",tb1.J0149 as tb1_J0149"
        SQL = SQL & ",tb1.J0145 as tb1_J0145"
        SQL = SQL & ",tb1.J0146 as tb1_J0146"
        SQL = SQL & ",tb1.J0147 as tb1_J0147"
        SQL = SQL & ",tb1.J0148 as tb1_J0148"
        SQL = SQL & ",tb1.J0151 as tb1_J0151"
        SQL = SQL & ",tb1.J0152 as tb1_J0152"
        SQL = SQL & ",tb1.J0161 as tb1_J0161"
        SQL = SQL & ",tb1.J0162 as tb1_J0162"
        SQL = SQL & ",tb1.J0163 as tb1_J0163"
        SQL = SQL & ",tb1.J0165 as tb1_J0165"
        SQL = SQL & ",tb1.J0166 as tb1_J0166"
        SQL = SQL & ",tb1.J0167 as tb1_J0167"
        SQL = SQL & ",tb1.J0168 as tb1_J0168"
        SQL = SQL & ",tb1.J0169 as tb1_J0169"
        SQL = SQL & ",tb1.J0171 as tb1_J0171"
        SQL = SQL & ",tb1.J0172 as tb1_J0172"
        SQL = SQL & ",tb1.J0173 as tb1_J0173"
        SQL = SQL & ",tb1.J0175 as tb1_J0175"
        SQL = SQL & ",tb1.J0176 as tb1_J0176"
        SQL = SQL & ",tb1.J0177 as tb1_J0177"
        SQL = SQL & ",tb1.J0178 as tb1_J0178"
        SQL = SQL & ",tb1.J0179 as tb1_J0179"
        SQL = SQL & ",tb1.J0181 as tb1_J0181"
        SQL = SQL & ",tb1.J0182 as tb1_J0182"
        SQL = SQL & ",tb1.J0191 as tb1_J0191"
        SQL = SQL & ",tb1.J0192 as tb1_J0192"
        SQL = SQL & ",tb1.J0193 as tb1_J0193"
        SQL = SQL & ",tb1.J0001 as tb1_J0001"
        SQL = SQL & ",tb1.J0063 as tb1_J0063"
        SQL = SQL & ",tb1.J0123 as tb1_J0123"

        SQL = SQL & ", hm1.TNM as hm1_TNM"
        SQL = SQL & ", hm1.HNM as hm1_HNM"
        SQL = SQL & ", tm1.TNM as tm1_TNM"
        ' Shows oldhcd instead of hcd whenever oldhcd is positive, zero-padded to three digits by
        ' the FM000 mask. For example, oldhcd 0 with hcd 7 gives 007, and oldhcd 12 gives 012; a
        ' null oldhcd fails the test and falls back to hcd.
        SQL = SQL & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        SQL = SQL & ", jm1.印刷F as jm1_印刷F"
        SQL = SQL & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        SQL = SQL & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        SQL = SQL & ", gm1.GENGO as gm1_GENGO"
        SQL = SQL & ", gm1.SDATE as gm1_SDATE"
        SQL = SQL & ", gm2.GENGO as gm2_GENGO"
        SQL = SQL & ", gm2.SDATE as gm2_SDATE"
        SQL = SQL & ", gm3.GENGO as gm3_GENGO"
        SQL = SQL & ", gm3.SDATE as gm3_SDATE"

        Dim wymd As Date
        ' And binds tighter than Or, so the three-month offset applies to codes 1 to 299, 0 and
        ' 999, and two months to every other code. With gﾈﾝｹﾞﾂ in month 6, code 150 gives month 3
        ' and code 500 gives month 4. IIf evaluates both DateAdd calls before choosing.
        wymd = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' wymd enters the SQL through VB's implicit Date-to-String conversion, so the stuki text
        ' follows the current culture's format, unlike the yyyyMMdd strings used in the GENGO
        ' joins.
        SQL = SQL & ",'" & wymd & "' as stuki"

        SQL = SQL & " from JISY0812 as tb1"
        SQL = SQL & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        SQL = SQL & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping by every selected column makes the subquery a distinct list, and only DIV='J'
        ' rows join. If one NENDO/TCD/HCD has several distinct 印刷F or check date/time
        ' combinations, each tb1 row repeats once per combination.
        SQL = SQL & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' None of the GENGO joins refers to tb1, so every row carries the same era row for gﾈﾝﾄﾞ,
        ' gﾈﾝｹﾞﾂ and wymd respectively. The fixed-width yyyyMMdd text compares in date order. No
        ' matching range leaves the gm columns null, and overlapping ranges multiply the rows.
        SQL = SQL & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        SQL = SQL & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        SQL = SQL & " left join GENGO as gm3 on gm3.SDATE <= '" & wymd.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & wymd.ToString("yyyyMMdd") & "'"

        ' gikbn1 sets the scope: 0 keeps only the HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 keeps every HCD whose
        ' 保険者マスタ row has SEL = 1, and any other value matches nothing. The HCD range 1 to 887
        ' applies either way, so a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ of 999 returns no rows even though it selects the
        ' three-month stuki.
        SQL = SQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
        & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
        & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
        & " and   " & gikbn1.ToString & " = 0) " _
        & "or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))" _
        & " and  tb1.HCD between 001 and 887" '2021/03/16

        ' Rows reach PrintExec in HCD order; rows sharing an HCD have no defined order among
        ' themselves.
        SQL = SQL & " order by tb1.hcd"
        SQL = SQL & ";"
        Try
            'スキーマ情報とデータ取得するsqlを引数に渡す
            If PrintExec("J07021印", SQL) = True Then

                J07021印_Print = True

            End If

        Catch ex As Exception
            ' Rethrows any failure from PrintExec with J07021印 prefixed to the message and the
            ' original kept as InnerException, so the caller can tell which print job failed.
            Throw New Exception("J07021印" & ex.Message, ex)
        End Try

    End Function
#End Region

End Class
