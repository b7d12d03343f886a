' Builds one SELECT statement for a single report and passes it with the report name to PrintExec,
' which lives elsewhere in this partial page class. The query reads JISY08K7 rows and joins the
' insurer master, the prefecture master, status rows and three era rows. Every filter and computed
' value comes from shared fields (gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gikbn1, gskbn1), so
' these must be set before the function is called.
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports Microsoft.Reporting.WebForms


Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Returns True only when PrintExec reports True. Any exception is rethrown with the report
    ''' name and gskbn1 added to the message.
    ''' </summary>
    Function J070111印_Print() As Boolean
        ' Sets the default result, so any PrintExec result other than True leaves the function
        ' returning False.
        J070111印_Print = False
        'SQL文取り出し
        Dim sSql As String = ""
        '1.共通部
        sSql = "select "
        ' Each tb1 column is aliased as tb1_ plus its own name. The list is not in numeric order
        ' (J0029 sits between J0023 and J0024), and J0001, J0063 and J0123 come at the end.
        sSql = sSql & " tb1.NENDO as tb1_NENDO"
        sSql = sSql & ",tb1.TCD as tb1_TCD"
        sSql = sSql & ",tb1.HCD as tb1_HCD"
        sSql = sSql & ",tb1.J0011 as tb1_J0011"
        sSql = sSql & ",tb1.J0012 as tb1_J0012"
        sSql = sSql & ",tb1.J0013 as tb1_J0013"
        sSql = sSql & ",tb1.J0014 as tb1_J0014"
        sSql = sSql & ",tb1.J0015 as tb1_J0015"
        sSql = sSql & ",tb1.J0016 as tb1_J0016"
        sSql = sSql & ",tb1.J0017 as tb1_J0017"
        sSql = sSql & ",tb1.J0018 as tb1_J0018"
        sSql = sSql & ",tb1.J0019 as tb1_J0019"
        sSql = sSql & ",tb1.J0021 as tb1_J0021"
        sSql = sSql & ",tb1.J0022 as tb1_J0022"
        sSql = sSql & ",tb1.J0023 as tb1_J0023"
        sSql = sSql & ",tb1.J0029 as tb1_J0029"
        sSql = sSql & ",tb1.J0024 as tb1_J0024"
        sSql = sSql & ",tb1.J0025 as tb1_J0025"
        sSql = sSql & ",tb1.J0026 as tb1_J0026"
        sSql = sSql & ",tb1.J0027 as tb1_J0027"
        sSql = sSql & ",tb1.J0028 as tb1_J0028"
        sSql = sSql & ",tb1.J0031 as tb1_J0031"
        sSql = sSql & ",tb1.J0032 as tb1_J0032"
        sSql = sSql & ",tb1.J0033 as tb1_J0033"
        sSql = sSql & ",tb1.J0039 as tb1_J0039"
        sSql = sSql & ",tb1.J0034 as tb1_J0034"
        sSql = sSql & ",tb1.J0035 as tb1_J0035"
        sSql = sSql & ",tb1.J0036 as tb1_J0036"
        sSql = sSql & ",tb1.J0037 as tb1_J0037"
        sSql = sSql & ",tb1.J0038 as tb1_J0038"
        sSql = sSql & ",tb1.J0041 as tb1_J0041"
        sSql = sSql & ",tb1.J0042 as tb1_J0042"
        sSql = sSql & ",tb1.J0043 as tb1_J0043"
        sSql = sSql & ",tb1.J0049 as tb1_J0049"
        sSql = sSql & ",tb1.J0044 as tb1_J0044"
        sSql = sSql & ",tb1.J0045 as tb1_J0045"
        sSql = sSql & ",tb1.J0046 as tb1_J0046"
        sSql = sSql & ",tb1.J0047 as tb1_J0047"
        sSql = sSql & ",tb1.J0048 as tb1_J0048"
        sSql = sSql & ",tb1.J0051 as tb1_J0051"
        sSql = sSql & ",tb1.J0052 as tb1_J0052"
        sSql = sSql & ",tb1.J0053 as tb1_J0053"
        sSql = sSql & ",tb1.J0059 as tb1_J0059"
        sSql = sSql & ",tb1.J0054 as tb1_J0054"
        sSql = sSql & ",tb1.J0055 as tb1_J0055"
        sSql = sSql & ",tb1.J0056 as tb1_J0056"
        sSql = sSql & ",tb1.J0057 as tb1_J0057"
        sSql = sSql & ",tb1.J0058 as tb1_J0058"
        sSql = sSql & ",tb1.J0061 as tb1_J0061"
        sSql = sSql & ",tb1.J0062 as tb1_J0062"
        sSql = sSql & ",tb1.J0071 as tb1_J0071"
        sSql = sSql & ",tb1.J0072 as tb1_J0072"
        sSql = sSql & ",tb1.J0073 as tb1_J0073"
        sSql = sSql & ",tb1.J0075 as tb1_J0075"
        sSql = sSql & ",tb1.J0076 as tb1_J0076"
        sSql = sSql & ",tb1.J0078 as tb1_J0078"
        sSql = sSql & ",tb1.J0079 as tb1_J0079"
        sSql = sSql & ",tb1.J0081 as tb1_J0081"
        sSql = sSql & ",tb1.J0082 as tb1_J0082"
        sSql = sSql & ",tb1.J0083 as tb1_J0083"
        sSql = sSql & ",tb1.J0085 as tb1_J0085"
        sSql = sSql & ",tb1.J0086 as tb1_J0086"
        sSql = sSql & ",tb1.J0088 as tb1_J0088"
        sSql = sSql & ",tb1.J0089 as tb1_J0089"
        sSql = sSql & ",tb1.J0091 as tb1_J0091"
        sSql = sSql & ",tb1.J0092 as tb1_J0092"
        sSql = sSql & ",tb1.J0093 as tb1_J0093"
        sSql = sSql & ",tb1.J0095 as tb1_J0095"
        sSql = sSql & ",tb1.J0096 as tb1_J0096"
        sSql = sSql & ",tb1.J0098 as tb1_J0098"
        sSql = sSql & ",tb1.J0099 as tb1_J0099"
        sSql = sSql & ",tb1.J0101 as tb1_J0101"
        sSql = sSql & ",tb1.J0102 as tb1_J0102"
        sSql = sSql & ",tb1.J0103 as tb1_J0103"
        sSql = sSql & ",tb1.J0105 as tb1_J0105"
        sSql = sSql & ",tb1.J0106 as tb1_J0106"
        sSql = sSql & ",tb1.J0108 as tb1_J0108"
        sSql = sSql & ",tb1.J0109 as tb1_J0109"
        sSql = sSql & ",tb1.J0111 as tb1_J0111"
        sSql = sSql & ",tb1.J0112 as tb1_J0112"
        sSql = sSql & ",tb1.J0113 as tb1_J0113"
        sSql = sSql & ",tb1.J0115 as tb1_J0115"
        sSql = sSql & ",tb1.J0116 as tb1_J0116"
        sSql = sSql & ",tb1.J0118 as tb1_J0118"
        sSql = sSql & ",tb1.J0119 as tb1_J0119"
        sSql = sSql & ",tb1.J0121 as tb1_J0121"
        sSql = sSql & ",tb1.J0122 as tb1_J0122"
        sSql = sSql & ",tb1.J0131 as tb1_J0131"
        sSql = sSql & ",tb1.J0132 as tb1_J0132"
        sSql = sSql & ",tb1.J0133 as tb1_J0133"
        sSql = sSql & ",tb1.J0139 as tb1_J0139"
        sSql = sSql & ",tb1.J0134 as tb1_J0134"
        sSql = sSql & ",tb1.J0135 as tb1_J0135"
        sSql = sSql & ",tb1.J0136 as tb1_J0136"
        sSql = sSql & ",tb1.J0137 as tb1_J0137"
        sSql = sSql & ",tb1.J0138 as tb1_J0138"
        sSql = sSql & ",tb1.J0141 as tb1_J0141"
        sSql = sSql & ",tb1.J0142 as tb1_J0142"
        sSql = sSql & ",tb1.J0143 as tb1_J0143"
        sSql = sSql & ",tb1.J0149 as tb1_J0149"
        sSql = sSql & ",tb1.J0144 as tb1_J0144"
        sSql = sSql & ",tb1.J0145 as tb1_J0145"
        sSql = sSql & ",tb1.J0146 as tb1_J0146"
        sSql = sSql & ",tb1.J0147 as tb1_J0147"
        sSql = sSql & ",tb1.J0148 as tb1_J0148"
        sSql = sSql & ",tb1.J0151 as tb1_J0151"
        sSql = sSql & ",tb1.J0152 as tb1_J0152"
        sSql = sSql & ",tb1.J0161 as tb1_J0161"
        sSql = sSql & ",tb1.J0162 as tb1_J0162"
        sSql = sSql & ",tb1.J0163 as tb1_J0163"
        sSql = sSql & ",tb1.J0165 as tb1_J0165"
        sSql = sSql & ",tb1.J0166 as tb1_J0166"
        sSql = sSql & ",tb1.J0167 as tb1_J0167"
        sSql = sSql & ",tb1.J0168 as tb1_J0168"
        sSql = sSql & ",tb1.J0169 as tb1_J0169"
        sSql = sSql & ",tb1.J0171 as tb1_J0171"
        sSql = sSql & ",tb1.J0172 as tb1_J0172"
        sSql = sSql & ",tb1.J0173 as tb1_J0173"
        sSql = sSql & ",tb1.J0175 as tb1_J0175"
        sSql = sSql & ",tb1.J0176 as tb1_J0176"
        sSql = sSql & ",tb1.J0177 as tb1_J0177"
        sSql = sSql & ",tb1.J0178 as tb1_J0178"
        sSql = sSql & ",tb1.J0179 as tb1_J0179"
        sSql = sSql & ",tb1.J0181 as tb1_J0181"
        sSql = sSql & ",tb1.J0182 as tb1_J0182"
        sSql = sSql & ",tb1.J0191 as tb1_J0191"
        sSql = sSql & ",tb1.J0192 as tb1_J0192"
        sSql = sSql & ",tb1.J0193 as tb1_J0193"
        sSql = sSql & ",tb1.J0001 as tb1_J0001"
        sSql = sSql & ",tb1.J0063 as tb1_J0063"
        sSql = sSql & ",tb1.J0123 as tb1_J0123"
        ' A correlated lookup of HNM for the row's own TCD/HCD pair. It reads the same master row
        ' that the hm1 join reads.
        sSql = sSql & ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"
        ' Eleven constant columns give the era-formatted year for gﾈﾝﾄﾞ shifted by 0, +1…+5 and
        ' -1…-5 years, with spaces removed. Their values are the same on every row.
        sSql = sSql & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        sSql = sSql & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        sSql = sSql & ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        sSql = sSql & ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        sSql = sSql & ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        sSql = sSql & ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        sSql = sSql & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        sSql = sSql & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        sSql = sSql & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        sSql = sSql & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        sSql = sSql & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        ' Names from the insurer master (hm1) and the prefecture master (tm1). These are null when
        ' no master row matches, because the joins are left joins.
        sSql = sSql & ", hm1.TNM as hm1_TNM"
        sSql = sSql & ", hm1.HNM as hm1_HNM"
        sSql = sSql & ", tm1.TNM as tm1_TNM"
        ' Uses oldhcd when it is positive and hcd otherwise, as a three-digit string. 'FM000'
        ' zero-pads without a leading sign space, so 5 becomes "005".
        sSql = sSql & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        sSql = sSql & ", jm1.印刷F as jm1_印刷F"
        sSql = sSql & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' Converts the check time to 24-hour HH24:MI:SS text.
        sSql = sSql & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' gm1, gm2 and gm3 are the era rows whose ranges contain gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and 失対当年度, matching
        ' the joins below.
        sSql = sSql & ", gm1.GENGO as gm1_GENGO"
        sSql = sSql & ", gm1.SDATE as gm1_SDATE"

        sSql = sSql & ", gm2.GENGO as gm2_GENGO"
        sSql = sSql & ", gm2.SDATE as gm2_SDATE"

        sSql = sSql & ", gm3.GENGO as gm3_GENGO"
        sSql = sSql & ", gm3.SDATE as gm3_SDATE"

        ' And binds tighter than Or, so the test is (1..299) or 0 or 999. Those numbers step back
        ' three months from gﾈﾝｹﾞﾂ and all others step back two. For example, 120 goes back three
        ' months and 350 goes back two. IIf evaluates both DateAdd calls either way.
        Dim 失対当年度 As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The date is embedded as text through implicit conversion, so its format follows the
        ' current culture.
        sSql = sSql & ",'" & 失対当年度 & "' as stuki"

        ' Only gskbn1 "7111" supplies title strings. Any other value yields empty 様式名 and 対象年度
        ' columns.
        Select Case gskbn1
            Case Is = "7111"
                sSql = sSql & ",'様式第７－１（その１－１）' as 様式名"
                sSql = sSql & ",'（国保組合従来分（平成27年度以前分再掲）/一般分）' as 対象年度"
            Case Else
                sSql = sSql & ",'' as 様式名"
                sSql = sSql & ",'' as 対象年度"
        End Select

        '2.固有部
        sSql = sSql & " from JISY08K7 as tb1"
        '3.結合部
        sSql = sSql & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        ' The prefecture master is matched on TCD alone.
        sSql = sSql & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping by every selected column collapses exact duplicate status rows. A pair with
        ' several distinct flag, date or time combinations still repeats the tb1 row. DIV='J' sits
        ' in the ON clause, so a row without a match keeps null jm1 columns instead of being
        ' dropped.
        sSql = sSql & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' The era join compares yyyyMMdd strings, whose text order matches date order. It does not
        ' reference tb1, so every era range containing the date is attached to every row.
        sSql = sSql & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sSql = sSql & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        sSql = sSql & " left join GENGO as gm3 on gm3.SDATE <= '" & 失対当年度.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & 失対当年度.ToString("yyyyMMdd") & "'"
        ' gﾈﾝﾄﾞ is embedded through implicit Date-to-string conversion, so its text must match how
        ' NENDO is stored.
        sSql = sSql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        '53組合 47都道府県 6広域 以外を入れる  H21.05.07
        '1:都道府県別分
        sSql = sSql & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        '2:保険者一覧 を作る時には，以下の条件をいれる
        sSql = sSql & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))"
        ' Applies on top of both gikbn1 modes. With gikbn1 = 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 120, no row can
        ' pass.
        sSql = sSql & "  and  tb1.HCD between 300 and 887"
        ' Doubles single quotes so gskbn1 stays one literal. For example, ab'c becomes 'ab''c'.
        sSql = sSql & "  and  tb1.KBN = '" & Replace(gskbn1, "'", "''") & "'"
        '順番の指定
        sSql = sSql & " order by tb1.hcd"
        ' Ordering by hcd makes the output follow ascending insurer code.
        sSql = sSql & ";"

        'PDF作成実行関数
        Try
            ' PrintExec receives the report name and the finished SQL text. Only a True result
            ' marks success.
            If PrintExec("J070111印", sSql) = True Then
                J070111印_Print = True
            End If
        Catch ex As Exception
            ' Keeps the caught exception as the inner exception, so its stack and type survive
            ' under the prefixed message.
            Throw New Exception("J070111印(" & gskbn1 & ") " & ex.Message, ex)
        End Try
    End Function


    '帳票クラス定義ここまで

End Class
