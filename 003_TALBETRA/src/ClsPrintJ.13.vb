' Builds one SQL select for the 査定支払マスタ report and hands it to PrintExec under the form name
' "J07015印", returning True only when PrintExec reports completion. The query reads JISY082 rows
' for the year, prefecture and insurer held in shared g-prefixed fields, joins insurer,
' prefecture, status and three era lookups, and sorts by insurer code. The shared fields must be
' set before the call, because the SQL text is assembled from their current values. Failures from
' PrintExec are rethrown with the form name prefixed.
Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page





    '********************************************************************
    '　機能｜査定支払マスタ
    '********************************************************************
    Public Function J07015印_Print() As Boolean
        ' Stays False unless PrintExec returns True, so any other result from it makes the method
        ' return False.
        Dim flg As Boolean = False
        Dim sCSVF77 As String = ""

        ' Each column gets an alias prefixed with its table alias (tb1_, hm1_, tm1_, jm1_, gm1_ to
        ' gm3_), which keeps same-named columns from different tables apart in the result, such as
        ' tb1_TCD and tm1_TNM.
        sCSVF77 = "select "
        sCSVF77 &= " tb1.NENDO as tb1_NENDO"
        sCSVF77 &= ",tb1.TCD as tb1_TCD"
        sCSVF77 &= ",tb1.HCD as tb1_HCD"
        sCSVF77 &= ",tb1.J0011 as tb1_J0011"
        sCSVF77 &= ",tb1.J0012 as tb1_J0012"
        sCSVF77 &= ",tb1.J0013 as tb1_J0013"
        sCSVF77 &= ",tb1.J0015 as tb1_J0015"
        sCSVF77 &= ",tb1.J0016 as tb1_J0016"
        sCSVF77 &= ",tb1.J0017 as tb1_J0017"
        sCSVF77 &= ",tb1.J0018 as tb1_J0018"
        sCSVF77 &= ",tb1.J0019 as tb1_J0019"
        sCSVF77 &= ",tb1.J0021 as tb1_J0021"
        sCSVF77 &= ",tb1.J0022 as tb1_J0022"
        sCSVF77 &= ",tb1.J0023 as tb1_J0023"
        sCSVF77 &= ",tb1.J0029 as tb1_J0029"
        sCSVF77 &= ",tb1.J0025 as tb1_J0025"
        sCSVF77 &= ",tb1.J0026 as tb1_J0026"
        sCSVF77 &= ",tb1.J0027 as tb1_J0027"
        sCSVF77 &= ",tb1.J0028 as tb1_J0028"
        sCSVF77 &= ",tb1.J0031 as tb1_J0031"
        sCSVF77 &= ",tb1.J0032 as tb1_J0032"
        sCSVF77 &= ",tb1.J0033 as tb1_J0033"
        sCSVF77 &= ",tb1.J0039 as tb1_J0039"
        sCSVF77 &= ",tb1.J0035 as tb1_J0035"
        sCSVF77 &= ",tb1.J0036 as tb1_J0036"
        sCSVF77 &= ",tb1.J0037 as tb1_J0037"
        sCSVF77 &= ",tb1.J0038 as tb1_J0038"
        sCSVF77 &= ",tb1.J0041 as tb1_J0041"
        sCSVF77 &= ",tb1.J0042 as tb1_J0042"
        sCSVF77 &= ",tb1.J0043 as tb1_J0043"
        sCSVF77 &= ",tb1.J0049 as tb1_J0049"
        sCSVF77 &= ",tb1.J0045 as tb1_J0045"
        sCSVF77 &= ",tb1.J0046 as tb1_J0046"
        sCSVF77 &= ",tb1.J0047 as tb1_J0047"
        sCSVF77 &= ",tb1.J0048 as tb1_J0048"
        sCSVF77 &= ",tb1.J0051 as tb1_J0051"
        sCSVF77 &= ",tb1.J0052 as tb1_J0052"
        sCSVF77 &= ",tb1.J0053 as tb1_J0053"
        sCSVF77 &= ",tb1.J0059 as tb1_J0059"
        sCSVF77 &= ",tb1.J0055 as tb1_J0055"
        sCSVF77 &= ",tb1.J0056 as tb1_J0056"
        sCSVF77 &= ",tb1.J0057 as tb1_J0057"
        sCSVF77 &= ",tb1.J0058 as tb1_J0058"
        sCSVF77 &= ",tb1.J0061 as tb1_J0061"
        sCSVF77 &= ",tb1.J0062 as tb1_J0062"
        sCSVF77 &= ",tb1.J0071 as tb1_J0071"
        sCSVF77 &= ",tb1.J0072 as tb1_J0072"
        sCSVF77 &= ",tb1.J0073 as tb1_J0073"
        sCSVF77 &= ",tb1.J0075 as tb1_J0075"
        sCSVF77 &= ",tb1.J0076 as tb1_J0076"
        sCSVF77 &= ",tb1.J0078 as tb1_J0078"
        sCSVF77 &= ",tb1.J0079 as tb1_J0079"
        sCSVF77 &= ",tb1.J0081 as tb1_J0081"
        sCSVF77 &= ",tb1.J0082 as tb1_J0082"
        sCSVF77 &= ",tb1.J0083 as tb1_J0083"
        sCSVF77 &= ",tb1.J0085 as tb1_J0085"
        sCSVF77 &= ",tb1.J0086 as tb1_J0086"
        sCSVF77 &= ",tb1.J0088 as tb1_J0088"
        sCSVF77 &= ",tb1.J0089 as tb1_J0089"
        sCSVF77 &= ",tb1.J0091 as tb1_J0091"
        sCSVF77 &= ",tb1.J0092 as tb1_J0092"
        sCSVF77 &= ",tb1.J0093 as tb1_J0093"
        sCSVF77 &= ",tb1.J0095 as tb1_J0095"
        sCSVF77 &= ",tb1.J0096 as tb1_J0096"
        sCSVF77 &= ",tb1.J0098 as tb1_J0098"
        sCSVF77 &= ",tb1.J0099 as tb1_J0099"
        sCSVF77 &= ",tb1.J0101 as tb1_J0101"
        sCSVF77 &= ",tb1.J0102 as tb1_J0102"
        sCSVF77 &= ",tb1.J0103 as tb1_J0103"
        sCSVF77 &= ",tb1.J0105 as tb1_J0105"
        sCSVF77 &= ",tb1.J0106 as tb1_J0106"
        sCSVF77 &= ",tb1.J0108 as tb1_J0108"
        sCSVF77 &= ",tb1.J0109 as tb1_J0109"
        sCSVF77 &= ",tb1.J0111 as tb1_J0111"
        sCSVF77 &= ",tb1.J0112 as tb1_J0112"
        sCSVF77 &= ",tb1.J0113 as tb1_J0113"
        sCSVF77 &= ",tb1.J0115 as tb1_J0115"
        sCSVF77 &= ",tb1.J0116 as tb1_J0116"
        sCSVF77 &= ",tb1.J0118 as tb1_J0118"
        sCSVF77 &= ",tb1.J0119 as tb1_J0119"
        sCSVF77 &= ",tb1.J0121 as tb1_J0121"
        sCSVF77 &= ",tb1.J0122 as tb1_J0122"
        sCSVF77 &= ",tb1.J0131 as tb1_J0131"
        sCSVF77 &= ",tb1.J0132 as tb1_J0132"
        sCSVF77 &= ",tb1.J0133 as tb1_J0133"
        sCSVF77 &= ",tb1.J0139 as tb1_J0139"
        sCSVF77 &= ",tb1.J0135 as tb1_J0135"
        sCSVF77 &= ",tb1.J0136 as tb1_J0136"
        sCSVF77 &= ",tb1.J0137 as tb1_J0137"
        sCSVF77 &= ",tb1.J0138 as tb1_J0138"
        sCSVF77 &= ",tb1.J0141 as tb1_J0141"
        sCSVF77 &= ",tb1.J0142 as tb1_J0142"
        sCSVF77 &= ",tb1.J0143 as tb1_J0143"
        sCSVF77 &= ",tb1.J0149 as tb1_J0149"
        sCSVF77 &= ",tb1.J0145 as tb1_J0145"
        sCSVF77 &= ",tb1.J0146 as tb1_J0146"
        sCSVF77 &= ",tb1.J0147 as tb1_J0147"
        sCSVF77 &= ",tb1.J0148 as tb1_J0148"
        sCSVF77 &= ",tb1.J0151 as tb1_J0151"
        sCSVF77 &= ",tb1.J0152 as tb1_J0152"
        sCSVF77 &= ",tb1.J0161 as tb1_J0161"
        sCSVF77 &= ",tb1.J0162 as tb1_J0162"
        sCSVF77 &= ",tb1.J0163 as tb1_J0163"
        sCSVF77 &= ",tb1.J0165 as tb1_J0165"
        sCSVF77 &= ",tb1.J0166 as tb1_J0166"
        sCSVF77 &= ",tb1.J0167 as tb1_J0167"
        sCSVF77 &= ",tb1.J0168 as tb1_J0168"
        sCSVF77 &= ",tb1.J0169 as tb1_J0169"
        sCSVF77 &= ",tb1.J0171 as tb1_J0171"
        sCSVF77 &= ",tb1.J0172 as tb1_J0172"
        sCSVF77 &= ",tb1.J0173 as tb1_J0173"
        sCSVF77 &= ",tb1.J0175 as tb1_J0175"
        sCSVF77 &= ",tb1.J0176 as tb1_J0176"
        sCSVF77 &= ",tb1.J0177 as tb1_J0177"
        sCSVF77 &= ",tb1.J0178 as tb1_J0178"
        sCSVF77 &= ",tb1.J0179 as tb1_J0179"
        sCSVF77 &= ",tb1.J0181 as tb1_J0181"
        sCSVF77 &= ",tb1.J0182 as tb1_J0182"
        sCSVF77 &= ",tb1.J0191 as tb1_J0191"
        sCSVF77 &= ",tb1.J0192 as tb1_J0192"
        sCSVF77 &= ",tb1.J0193 as tb1_J0193"
        sCSVF77 &= ",tb1.J0001 as tb1_J0001"
        sCSVF77 &= ", hm1.TNM as hm1_TNM"
        sCSVF77 &= ", hm1.HNM as hm1_HNM"
        sCSVF77 &= ", tm1.TNM as tm1_TNM"
        ' Shows oldhcd when it is positive and hcd otherwise, as three digits with leading zeros.
        ' For example, hcd 7 with oldhcd 0 gives '007', and oldhcd 12 gives '012'.
        sCSVF77 &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sCSVF77 &= ", jm1.印刷F as jm1_印刷F"
        sCSVF77 &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is returned as HH24:MI:SS text rather than as a raw time value.
        sCSVF77 &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        sCSVF77 &= ", gm1.GENGO as gm1_GENGO"
        sCSVF77 &= ", gm1.SDATE as gm1_SDATE"
        sCSVF77 &= ", gm2.GENGO as gm2_GENGO"
        sCSVF77 &= ", gm2.SDATE as gm2_SDATE"
        sCSVF77 &= ", gm3.GENGO as gm3_GENGO"
        sCSVF77 &= ", gm3.SDATE as gm3_SDATE"

        '前々月
        Dim wstuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        ' wstuki moves gﾈﾝｹﾞﾂ back three months when the insurer number is 0, 999 or 1 to 299, and
        ' back two months otherwise; because And binds tighter than Or, the test reads as (1 to
        ' 299) Or 0 Or 999. With month 5, insurer 100 gives month 2 and insurer 300 gives month 3.
        ' The literal uses the default Date-to-string conversion, not the yyyyMMdd format used in
        ' the joins below.
        sCSVF77 &= ",'" & wstuki & "' as stuki"



        ' JISY082 (tb1) drives the row set, and every other table is left joined, so a tb1 row
        ' still appears with nulls where no insurer, prefecture, status or era match exists.
        sCSVF77 &= " from JISY082 as tb1"

        sCSVF77 &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sCSVF77 &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column makes the status subquery act like DISTINCT. DIV='J'
        ' sits in the join condition, so rows with other DIV values only leave the jm1 columns
        ' null. If several distinct status rows share one NENDO/TCD/HCD, the tb1 row is repeated
        ' once per status row.
        sCSVF77 &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' Each era join picks the GENGO row whose SDATE to EDATE range contains the given date,
        ' compared as yyyyMMdd text. gm1 uses the year date, gm2 uses gﾈﾝｹﾞﾂ and gm3 uses wstuki.
        sCSVF77 &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sCSVF77 &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        sCSVF77 &= " left join GENGO as gm3 on gm3.SDATE <= '" & wstuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & wstuki.ToString("yyyyMMdd") & "'"

        ' gikbn1 is written into the SQL as a literal, so only one branch can match. With 0, only
        ' the insurer equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is selected. With 1, every insurer whose 保険者マスタ SEL is
        ' 1 is selected. Both branches are also limited to HCD 1 to 299, so gikbn1 0 with insurer
        ' 350 returns no rows.
        sCSVF77 &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " &
                            " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " &
                            " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " &
                            " and   " & gikbn1.ToString() & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString() & "= 1))" &
                            " and  tb1.HCD between 001 and 299"


        'ｿｰﾄ指定
        sCSVF77 &= " order by tb1.hcd"


        ' Ends the statement text before it is passed to PrintExec.
        sCSVF77 &= ";"


        Try

            '------------------------------------------------------------------------------------------------
            '   PrintExec　プリント印刷処理
            '       in:ReportSetF　Pre_プリント印刷処理に設定されたデータ
            '           sFormName   phpファイルに記載されているFORMNAME
            '           sCSVF77     SQL文
            '      out:True　：　印刷完了
            '------------------------------------------------------------------------------------------------
            If PrintExec("J07015印", sCSVF77) = True Then
                ' Only an explicit True from PrintExec counts as success.
                flg = True
            End If
        Catch ex As Exception
            ' Keeps the original exception as the inner exception and adds the form name to the
            ' message, so callers see a failed print as an exception rather than a False return.
            Throw New Exception("J07015印" & ex.Message, ex)
        Finally
        End Try

        ' The caller reaches this line only when no exception escaped the Try block.
        Return flg
    End Function

End Class
