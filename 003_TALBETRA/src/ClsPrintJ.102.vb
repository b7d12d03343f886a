' Builds one SQL query for the J08032印 report and passes it, with that report id, to PrintExec,
' returning that call's outcome. The query reads JISY08B rows for the year in gﾈﾝﾄﾞ and the
' prefecture in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. It takes either the one insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ or every insurer
' flagged SEL = 1, depending on gikbn1. Insurer, prefecture, status and GENGO rows are joined to
' each result row. Values that do not vary by row, such as the cm.GetWareki strings and a start
' date derived from gﾈﾝｹﾞﾂ, are computed in VB and inlined as constant columns. All these globals
' are read when the function runs, so the query reflects their values at that moment.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Web


Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page
    '受診券一括印刷

    '****************************************************** 
    '* J08032印_Print
    '* 
    '* 機能：J08032印刷データ取得、帳票出力処理
    '* 
    '* 戻り値：True-成功、False-失敗
    '* 
    '* 備考：
    '****************************************************** 
    Public Function J08032印_Print() As Boolean
        ' The result stays False unless PrintExec returns True; an exception is rethrown rather
        ' than turned into False.
        J08032印_Print = False

        ' The whole statement is assembled by appending fragments to this one string, so the order
        ' of the appends below is the order of the SQL clauses.
        Dim SQL As String = ""

        'J08032印
        'SQL文作成 20170315
        SQL = "select "

        ' NENDO, TCD and HCD are also the keys used by the joins and the WHERE clause further
        ' down.
        SQL += " tb1.NENDO as tb1_NENDO"              '年度
        SQL += ",tb1.TCD as tb1_TCD"                  '都道府県番号
        SQL += ",tb1.HCD as tb1_HCD"                  '保険者コード
        ' Every JISY08B column is aliased with a tb1_ prefix so that it cannot clash with the
        ' hm1_, tm1_, jm1_ and gm columns added later.
        SQL += ",tb1.J0011 as tb1_J0011"        '調査票No                   受診券発行数(合計)
        SQL += ",tb1.J0012 as tb1_J0012"        '団塊世代（昭和22年～昭和24年生）　人数
        SQL += ",tb1.J0013 as tb1_J0013"        '団塊世代（昭和22年～昭和24年生）　発行人数
        SQL += ",tb1.J0015 as tb1_J0015"        '保険者種別　①本項目の記入について
        SQL += ",tb1.J0016 as tb1_J0016"        '保険者種別　①本項目の記入について
        SQL += ",tb1.J0017 as tb1_J0017"        '保険者種別　②以下①～⑨のいずれか
        SQL += ",tb1.J0018 as tb1_J0018"        '保険者種別　(1)以下(1)～(24)のいずれか　
        SQL += ",tb1.J0019 as tb1_J0019"        '保険者種別　備考
        SQL += ",tb1.J0021 as tb1_J0021"        '３１－１　昭和25年生　年度末年齢
        SQL += ",tb1.J0022 as tb1_J0022"        '　　　　　　　　　　　該当人数
        SQL += ",tb1.J0023 as tb1_J0023"        '　　　　　　　　　　　発行人数
        ' Each birth-year group selects four columns, and the fourth carries no label; the select
        ' order follows these groups, not the numeric order of the column codes.
        SQL += ",tb1.J0029 as tb1_J0029"
        SQL += ",tb1.J0025 as tb1_J0025"        '３１－２　昭和26年生　年度末年齢
        SQL += ",tb1.J0026 as tb1_J0026"        '　　　　　　　　　　　該当人数
        SQL += ",tb1.J0027 as tb1_J0027"        '　　　　　　　　　　　発行人数
        SQL += ",tb1.J0028 as tb1_J0028"
        SQL += ",tb1.J0031 as tb1_J0031"        '３１－３　昭和27年生　年度末年齢
        SQL += ",tb1.J0032 as tb1_J0032"        '　　　　　　　　　　　該当人数
        SQL += ",tb1.J0033 as tb1_J0033"        '　　　　　　　　　　　発行人数
        SQL += ",tb1.J0039 as tb1_J0039"
        SQL += ",tb1.J0035 as tb1_J0035"        '３１－４　昭和28年生　年度末年齢
        SQL += ",tb1.J0036 as tb1_J0036"        '　　　　　　　　　　　該当人数
        SQL += ",tb1.J0037 as tb1_J0037"        '　　　　　　　　　　　発行人数
        SQL += ",tb1.J0038 as tb1_J0038"
        SQL += ",tb1.J0041 as tb1_J0041"        '３１－５　昭和29年生　年度末年齢
        SQL += ",tb1.J0042 as tb1_J0042"        '　　　　　　　　　　　該当人数
        SQL += ",tb1.J0043 as tb1_J0043"        '　　　　　　　　　　　発行人数
        SQL += ",tb1.J0049 as tb1_J0049"
        SQL += ",tb1.J0045 as tb1_J0045"        '３１－６　昭和30生　年度末年齢
        SQL += ",tb1.J0046 as tb1_J0046"        '　　　　　　　　　　　該当人数
        SQL += ",tb1.J0047 as tb1_J0047"        '　　　　　　　　　　　発行人数
        SQL += ",tb1.J0048 as tb1_J0048"
        SQL += ",tb1.J0051 as tb1_J0051"        '３１－７　昭和31年生　年度末年齢
        SQL += ",tb1.J0052 as tb1_J0052"        '　　　　　　　　　　　該当人数
        SQL += ",tb1.J0053 as tb1_J0053"        '　　　　　　　　　　　発行人数
        SQL += ",tb1.J0059 as tb1_J0059"
        SQL += ",tb1.J0055 as tb1_J0055"        '３１－８　昭和32年生　年度末年齢
        SQL += ",tb1.J0056 as tb1_J0056"        '　　　　　　　　　　　該当人数
        SQL += ",tb1.J0057 as tb1_J0057"        '　　　　　　　　　　　発行人数
        SQL += ",tb1.J0058 as tb1_J0058"
        SQL += ",tb1.J0061 as tb1_J0061"        '３１－９　昭和33年生　年度末年齢
        SQL += ",tb1.J0062 as tb1_J0062"        '　　　　　　　　　　　該当人数
        SQL += ",tb1.J0071 as tb1_J0071"        '　　　　　　　　　　　発行人数
        SQL += ",tb1.J0072 as tb1_J0072"
        SQL += ",tb1.J0073 as tb1_J0073"        '３１－１０　昭和34年生　年度末年齢
        SQL += ",tb1.J0075 as tb1_J0075"        '　　　　　　　　　　　該当人数
        SQL += ",tb1.J0076 as tb1_J0076"        '　　　　　　　　　　　発行人数
        SQL += ",tb1.J0078 as tb1_J0078"
        SQL += ",tb1.J0079 as tb1_J0079"        '３１－１１　昭和35年生　年度末年齢
        SQL += ",tb1.J0081 as tb1_J0081"        '　　　　　　　　　　　該当人数
        SQL += ",tb1.J0082 as tb1_J0082"        '　　　　　　　　　　　発行人数
        SQL += ",tb1.J0083 as tb1_J0083"
        SQL += ",tb1.J0085 as tb1_J0085"        '３１－１２　昭和36年生　年度末年齢
        SQL += ",tb1.J0086 as tb1_J0086"        '　　　　　　　　　　　該当人数
        SQL += ",tb1.J0088 as tb1_J0088"        '　　　　　　　　　　　発行人数
        SQL += ",tb1.J0089 as tb1_J0089"
        SQL += ",tb1.J0091 as tb1_J0091"        '３１－１３　昭和37年生　年度末年齢
        SQL += ",tb1.J0092 as tb1_J0092"        '　　　　　　　　　　　該当人数
        SQL += ",tb1.J0093 as tb1_J0093"        '　　　　　　　　　　　発行人数
        SQL += ",tb1.J0095 as tb1_J0095"
        SQL += ",tb1.J0096 as tb1_J0096"        '３１－１４　昭和38年生　年度末年齢
        SQL += ",tb1.J0098 as tb1_J0098"        '　　　　　　　　　　　該当人数
        SQL += ",tb1.J0099 as tb1_J0099"        '　　　　　　　　　　　発行人数
        SQL += ",tb1.J0101 as tb1_J0101"
        SQL += ",tb1.J0102 as tb1_J0102"        '３１－１５　昭和39年生　年度末年齢
        SQL += ",tb1.J0103 as tb1_J0103"        '　　　　　　　　　　　該当人数
        SQL += ",tb1.J0105 as tb1_J0105"        '　　　　　　　　　　　発行人数
        SQL += ",tb1.J0106 as tb1_J0106"
        SQL += ",tb1.J0108 as tb1_J0108"        '３１－１６　昭和40年生　年度末年齢
        SQL += ",tb1.J0109 as tb1_J0109"        '　　　　　　　　　　　該当人数
        SQL += ",tb1.J0111 as tb1_J0111"        '　　　　　　　　　　　発行人数
        SQL += ",tb1.J0112 as tb1_J0112"
        SQL += ",tb1.J0113 as tb1_J0113"        '３１－１７　昭和41年生　年度末年齢
        SQL += ",tb1.J0115 as tb1_J0115"        '　　　　　　　　　　　該当人数
        SQL += ",tb1.J0116 as tb1_J0116"        '　　　　　　　　　　　発行人数
        SQL += ",tb1.J0118 as tb1_J0118"
        SQL += ",tb1.J0119 as tb1_J0119"        '３１－１８　昭和42年生　年度末年齢
        SQL += ",tb1.J0121 as tb1_J0121"        '　　　　　　　　　　　該当人数
        SQL += ",tb1.J0122 as tb1_J0122"        '　　　　　　　　　　　発行人数
        SQL += ",tb1.J0131 as tb1_J0131"
        SQL += ",tb1.J0132 as tb1_J0132"        '３１－１９　昭和43年生　年度末年齢
        SQL += ",tb1.J0133 as tb1_J0133"        '　　　　　　　　　　　該当人数
        SQL += ",tb1.J0139 as tb1_J0139"        '　　　　　　　　　　　発行人数
        SQL += ",tb1.J0135 as tb1_J0135"
        SQL += ",tb1.J0136 as tb1_J0136"        '３１－２０　昭和44年生　年度末年齢
        SQL += ",tb1.J0137 as tb1_J0137"        '　　　　　　　　　　　該当人数
        SQL += ",tb1.J0138 as tb1_J0138"        '　　　　　　　　　　　発行人数
        SQL += ",tb1.J0141 as tb1_J0141"
        SQL += ",tb1.J0142 as tb1_J0142"        '３１－２１　昭和45年生　年度末年齢
        SQL += ",tb1.J0143 as tb1_J0143"        '　　　　　　　　　　　該当人数
        SQL += ",tb1.J0149 as tb1_J0149"        '　　　　　　　　　　　発行人数
        SQL += ",tb1.J0145 as tb1_J0145"
        SQL += ",tb1.J0146 as tb1_J0146"        '３１－２２　昭和46生　年度末年齢
        SQL += ",tb1.J0147 as tb1_J0147"        '　　　　　　　　　　　該当人数
        SQL += ",tb1.J0148 as tb1_J0148"        '　　　　　　　　　　　発行人数
        SQL += ",tb1.J0151 as tb1_J0151"
        SQL += ",tb1.J0152 as tb1_J0152"        '３１－２３　昭和４７年生　年度末年齢
        SQL += ",tb1.J0161 as tb1_J0161"        '　　　　　　　　　　　該当人数
        SQL += ",tb1.J0162 as tb1_J0162"        '　　　　　　　　　　　発行人数
        SQL += ",tb1.J0163 as tb1_J0163"
        SQL += ",tb1.J0165 as tb1_J0165"        '３１－２４　昭和４８年生　年度末年齢
        SQL += ",tb1.J0166 as tb1_J0166"        '　　　　　　　　　　　該当人数
        SQL += ",tb1.J0167 as tb1_J0167"        '　　　　　　　　　　　発行人数
        SQL += ",tb1.J0168 as tb1_J0168"
        SQL += ",tb1.J0169 as tb1_J0169"        '３１－２５　昭和４９年生　年度末年齢
        SQL += ",tb1.J0171 as tb1_J0171"        '　　　　　　　　　　　該当人数
        SQL += ",tb1.J0172 as tb1_J0172"        '　　　　　　　　　　　発行人数
        SQL += ",tb1.J0173 as tb1_J0173"
        SQL += ",tb1.J0175 as tb1_J0175"        '３１－２６　昭和５０年生　年度末年齢
        SQL += ",tb1.J0176 as tb1_J0176"        '　　　　　　　　　　　該当人数
        SQL += ",tb1.J0177 as tb1_J0177"        '　　　　　　　　　　　発行人数
        SQL += ",tb1.J0178 as tb1_J0178"
        SQL += ",tb1.J0179 as tb1_J0179"        '３１－２７　昭和５１年生　年度末年齢
        SQL += ",tb1.J0181 as tb1_J0181"        '　　　　　　　　　　　該当人数
        SQL += ",tb1.J0182 as tb1_J0182"        '　　　　　　　　　　　発行人数
        SQL += ",tb1.J0191 as tb1_J0191"
        SQL += ",tb1.J0192 as tb1_J0192"        '３１－２８　昭和５２年生　年度末年齢
        SQL += ",tb1.J0193 as tb1_J0193"        '　　　　　　　　　　　該当人数
        SQL += ",tb1.J0001 as tb1_J0001"        '　　　　　　　　　　　発行人数

        ' This correlated lookup yields NULL when no 保険者マスタ row matches the TCD and HCD pair, and
        ' it reads the same row as the hm1 join below.
        SQL += ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"

        ' The Wareki columns are computed once in VB, with spaces stripped, and embedded as quoted
        ' literals, so every result row carries the same values; only this first call passes gﾈﾝﾄﾞ
        ' as a string.
        SQL += ",'" + cm.GetWareki(CStr(gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki"
        ' Wareki1 to Wareki5 apply cm.GetWareki to gﾈﾝﾄﾞ moved forward by one to five years.
        SQL += ",'" + cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki1"
        SQL += ",'" + cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki2"
        SQL += ",'" + cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki3"
        SQL += ",'" + cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki4"
        SQL += ",'" + cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki5"

        ' Wareki01 to Wareki05 do the same for one to five years back.
        SQL += ",'" + cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki01"
        SQL += ",'" + cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki02"
        SQL += ",'" + cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki03"
        SQL += ",'" + cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki04"
        SQL += ",'" + cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki05"

        SQL += ", hm1.TNM as hm1_TNM"                 'TNM
        SQL += ", hm1.HNM as hm1_HNM"                 'HNM
        SQL += ", tm1.TNM as tm1_TNM"                 'TNM
        ' The code prefers oldhcd when it is positive and otherwise falls back to hcd, printed as
        ' three zero-padded digits; for example, oldhcd 0 with hcd 42 gives "042", and oldhcd 7
        ' gives "007".
        SQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"           'HCD
        SQL += ", jm1.印刷F as jm1_印刷F"             '印刷F
        SQL += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"      'ﾁｪｯｸ日付
        ' The check time is returned as HH24:MI:SS text rather than as a time value.
        SQL += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"      'ﾁｪｯｸ時間
        ' gm1, gm2 and gm3 are the GENGO rows whose ranges contain gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and sdate
        ' respectively; their columns are NULL when no range matches.
        SQL += ", gm1.GENGO as gm1_GENGO"             'gm1_G
        SQL += ", gm1.SDATE as gm1_SDATE"             'gm1_S
        SQL += ", gm2.GENGO as gm2_GENGO"             'gm2_G
        SQL += ", gm2.SDATE as gm2_SDATE"             'gm2_S
        SQL += ", gm3.GENGO as gm3_GENGO"             'gm3_G
        SQL += ", gm3.SDATE as gm3_SDATE"             'gm3_S

        ' VB's And binds tighter than Or, so the test reads as (1 to 299) Or 0 Or 999. For
        ' example, with gﾈﾝｹﾞﾂ on 2017-06-01, insurer number 150 gives 2017-03-01 (three months
        ' back), and 500 gives 2017-04-01 (two months back).
        Dim sdate As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' sdate is embedded as text in its default VB string form and comes back as the constant
        ' column stuki.
        SQL += ",'" + sdate + "' as stuki"
        SQL += " from JISY08B as tb1"     'AS tb1

        ' Left joins keep each JISY08B row even when its master rows are missing, leaving hm1_ and
        ' tm1_ columns NULL.
        SQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        SQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column removes only exact duplicate 状況F rows, and jm1.DIV='J'
        ' restricts the joined status rows to that division.
        SQL += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' The dates are written as eight-digit yyyyMMdd strings, which sort the same way as the
        ' dates, so the SDATE and EDATE comparisons select the era range containing the date.
        SQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        SQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        SQL += " left join GENGO as gm3 on gm3.SDATE <= '" & sdate.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & sdate.ToString("yyyyMMdd") & "'"

        ' gﾈﾝﾄﾞ is inserted as quoted text in its default string form here, not in the yyyyMMdd
        ' form used in the GENGO joins.
        SQL += "  where tb1.NENDO =  '" + gﾈﾝﾄﾞ + "' "
        ' TCD is compared as an unquoted number.
        SQL += " and  tb1.TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString + " "
        ' With gikbn1 = 0, only the row whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ qualifies; with gikbn1 = 1,
        ' every insurer whose master SEL is 1 qualifies; any other gikbn1 value matches no rows.
        SQL += " and  ((tb1.HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString + " " & " and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))"
        ' The range is inclusive, so HCD 300 and 887 are kept; if gikbn1 is 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is
        ' 150, the two conditions together leave no rows.
        SQL += "  and  tb1.HCD between 300 and 887" '国保組合を除く
        ' Rows come out in ascending insurer code order.
        SQL += " ORDER BY tb1.hcd "
        SQL += ";"

        Try
            ' The report id passed here is the same text used as the prefix of the rethrown error
            ' message.
            If PrintExec("J08032印", SQL) Then
                J08032印_Print = True
            End If
        Catch ex As Exception
            ' The original exception is kept as the inner exception, and its message gets the
            ' report id in front so callers can tell which report failed.
            Throw New Exception("J08032印" + ex.Message, ex)
        End Try
    End Function

End Class
