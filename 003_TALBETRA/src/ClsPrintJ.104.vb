' Builds one SQL query for each of two reports and hands it to PrintExec. Each function returns
' True only when PrintExec reports success, and rethrows any error with the report id prefixed.
' Both read the same shared fields (gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gikbn1) and the
' helper cm, so these must be set before either is called. Each query reads one source table and
' left-joins the same insurer, prefecture, status and era tables. Every value enters the SQL as
' concatenated text, not as a parameter.
Imports System.Data.OleDb
Imports System.Web.UI.WebControls
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

#Region "印刷用"
#Region "05 国保保険者別検診状況"
    ''' <summary>
    ''' J0804印刷
    ''' </summary>
    Public Function J0804印_Print() As Boolean
        ' Stays False unless PrintExec reports success.
        J0804印_Print = False
        ' The query text is built by appending fragments in order. Every fragment after the first
        ' column starts with a comma, so a new column is added by following the same pattern
        ' anywhere after the first one.
        Dim sql As String = ""
        sql = "select "
        ' Each tb1 column gets a tb1_ alias, and the joined tables use hm1_, tm1_, jm1_ and gm1_
        ' to gm3_ prefixes. Columns with the same name from different tables therefore stay
        ' distinct in the result.
        sql += " tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        sql += ",tb1.J0011 as tb1_J0011"
        sql += ",tb1.J0012 as tb1_J0012"
        sql += ",tb1.J0013 as tb1_J0013"
        sql += ",tb1.J0015 as tb1_J0015"
        sql += ",tb1.J0016 as tb1_J0016"
        sql += ",tb1.J0017 as tb1_J0017"
        sql += ",tb1.J0018 as tb1_J0018"
        sql += ",tb1.J0019 as tb1_J0019"
        sql += ",tb1.J0021 as tb1_J0021"
        sql += ",tb1.J0022 as tb1_J0022"
        sql += ",tb1.J0023 as tb1_J0023"
        sql += ",tb1.J0029 as tb1_J0029"

        ' The blocks are not in numeric order. J0029 closes the previous block and this one starts
        ' at J0025, so find a column by its name rather than by its position.
        sql += ",tb1.J0025 as tb1_J0025"
        sql += ",tb1.J0026 as tb1_J0026"
        sql += ",tb1.J0027 as tb1_J0027"
        sql += ",tb1.J0028 as tb1_J0028"
        sql += ",tb1.J0031 as tb1_J0031"
        sql += ",tb1.J0032 as tb1_J0032"
        sql += ",tb1.J0033 as tb1_J0033"
        sql += ",tb1.J0039 as tb1_J0039"

        sql += ",tb1.J0035 as tb1_J0035"
        sql += ",tb1.J0036 as tb1_J0036"
        sql += ",tb1.J0037 as tb1_J0037"
        sql += ",tb1.J0038 as tb1_J0038"
        sql += ",tb1.J0041 as tb1_J0041"
        sql += ",tb1.J0042 as tb1_J0042"
        sql += ",tb1.J0043 as tb1_J0043"
        sql += ",tb1.J0049 as tb1_J0049"

        sql += ",tb1.J0045 as tb1_J0045"
        sql += ",tb1.J0046 as tb1_J0046"
        sql += ",tb1.J0047 as tb1_J0047"
        sql += ",tb1.J0048 as tb1_J0048"
        sql += ",tb1.J0051 as tb1_J0051"
        sql += ",tb1.J0052 as tb1_J0052"
        sql += ",tb1.J0053 as tb1_J0053"
        sql += ",tb1.J0059 as tb1_J0059"

        ' This block stops at J0062 and the next one jumps to J0071. Only the columns listed here
        ' reach the result, whatever else JISY0914 holds.
        sql += ",tb1.J0055 as tb1_J0055"
        sql += ",tb1.J0056 as tb1_J0056"
        sql += ",tb1.J0057 as tb1_J0057"
        sql += ",tb1.J0058 as tb1_J0058"
        sql += ",tb1.J0061 as tb1_J0061"
        sql += ",tb1.J0062 as tb1_J0062"

        sql += ",tb1.J0071 as tb1_J0071"
        sql += ",tb1.J0072 as tb1_J0072"
        sql += ",tb1.J0073 as tb1_J0073"
        sql += ",tb1.J0075 as tb1_J0075"
        sql += ",tb1.J0076 as tb1_J0076"
        sql += ",tb1.J0078 as tb1_J0078"
        sql += ",tb1.J0079 as tb1_J0079"
        sql += ",tb1.J0081 as tb1_J0081"
        sql += ",tb1.J0082 as tb1_J0082"
        sql += ",tb1.J0083 as tb1_J0083"
        sql += ",tb1.J0085 as tb1_J0085"
        sql += ",tb1.J0086 as tb1_J0086"
        sql += ",tb1.J0088 as tb1_J0088"
        sql += ",tb1.J0089 as tb1_J0089"
        sql += ",tb1.J0091 as tb1_J0091"
        sql += ",tb1.J0092 as tb1_J0092"
        sql += ",tb1.J0093 as tb1_J0093"
        sql += ",tb1.J0095 as tb1_J0095"
        sql += ",tb1.J0096 as tb1_J0096"
        sql += ",tb1.J0098 as tb1_J0098"
        sql += ",tb1.J0099 as tb1_J0099"
        sql += ",tb1.J0101 as tb1_J0101"
        sql += ",tb1.J0102 as tb1_J0102"
        sql += ",tb1.J0103 as tb1_J0103"
        sql += ",tb1.J0105 as tb1_J0105"
        sql += ",tb1.J0106 as tb1_J0106"
        sql += ",tb1.J0108 as tb1_J0108"
        sql += ",tb1.J0109 as tb1_J0109"
        sql += ",tb1.J0111 as tb1_J0111"
        sql += ",tb1.J0112 as tb1_J0112"
        sql += ",tb1.J0113 as tb1_J0113"
        sql += ",tb1.J0115 as tb1_J0115"
        sql += ",tb1.J0116 as tb1_J0116"
        sql += ",tb1.J0118 as tb1_J0118"
        sql += ",tb1.J0119 as tb1_J0119"
        sql += ",tb1.J0121 as tb1_J0121"
        sql += ",tb1.J0122 as tb1_J0122"

        sql += ",tb1.J0131 as tb1_J0131"
        sql += ",tb1.J0132 as tb1_J0132"
        sql += ",tb1.J0133 as tb1_J0133"
        sql += ",tb1.J0139 as tb1_J0139"

        sql += ",tb1.J0135 as tb1_J0135"
        sql += ",tb1.J0136 as tb1_J0136"
        sql += ",tb1.J0137 as tb1_J0137"
        sql += ",tb1.J0138 as tb1_J0138"
        sql += ",tb1.J0141 as tb1_J0141"
        sql += ",tb1.J0142 as tb1_J0142"
        sql += ",tb1.J0143 as tb1_J0143"
        sql += ",tb1.J0149 as tb1_J0149"

        sql += ",tb1.J0145 as tb1_J0145"
        sql += ",tb1.J0146 as tb1_J0146"
        sql += ",tb1.J0147 as tb1_J0147"
        sql += ",tb1.J0148 as tb1_J0148"
        sql += ",tb1.J0151 as tb1_J0151"
        sql += ",tb1.J0152 as tb1_J0152"

        sql += ",tb1.J0161 as tb1_J0161"
        sql += ",tb1.J0162 as tb1_J0162"
        sql += ",tb1.J0163 as tb1_J0163"
        sql += ",tb1.J0165 as tb1_J0165"
        sql += ",tb1.J0166 as tb1_J0166"
        sql += ",tb1.J0167 as tb1_J0167"
        sql += ",tb1.J0168 as tb1_J0168"
        sql += ",tb1.J0169 as tb1_J0169"
        sql += ",tb1.J0171 as tb1_J0171"
        sql += ",tb1.J0172 as tb1_J0172"
        sql += ",tb1.J0173 as tb1_J0173"
        sql += ",tb1.J0175 as tb1_J0175"
        sql += ",tb1.J0176 as tb1_J0176"
        sql += ",tb1.J0177 as tb1_J0177"
        sql += ",tb1.J0178 as tb1_J0178"
        sql += ",tb1.J0179 as tb1_J0179"
        sql += ",tb1.J0181 as tb1_J0181"
        sql += ",tb1.J0182 as tb1_J0182"

        sql += ",tb1.J0191 as tb1_J0191"
        sql += ",tb1.J0192 as tb1_J0192"
        sql += ",tb1.J0193 as tb1_J0193"
        ' J0001 is the last tb1 column even though its number is the lowest.
        sql += ",tb1.J0001 as tb1_J0001"
        ' The scalar subquery must find at most one 保険者マスタ row per TCD/HCD, otherwise the query
        ' fails. It returns the same name as hm1_HNM.
        sql += ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"
        ' Era labels are computed once in .NET and sent as constant columns, so every row carries
        ' the same eleven labels for years -5 to +5 around gﾈﾝﾄﾞ. Spaces are removed from each
        ' label.
        sql += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        ' Each label moves gﾈﾝﾄﾞ by whole years with DateAdd, which keeps the month and day. A 29
        ' February date moves to 28 February in a non-leap year.
        sql += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        sql += ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        sql += ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        sql += ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        sql += ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        ' Aliases for negative offsets put a 0 before the digit. Wareki01 is one year before gﾈﾝﾄﾞ
        ' and Wareki05 is five years before, while Wareki1 to Wareki5 are the years after.
        sql += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        sql += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        sql += ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        sql += ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        sql += ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
        ' hm1.TNM and tm1.TNM share a column name, so only their hm1_ and tm1_ aliases tell them
        ' apart in the result.
        sql += ", hm1.TNM as hm1_TNM"
        sql += ", hm1.HNM as hm1_HNM"
        sql += ", tm1.TNM as tm1_TNM"
        ' Uses oldhcd when it is positive, otherwise hcd. A null oldhcd fails the test and falls
        ' back to hcd. FM000 pads to three digits without the leading sign space, so 5 becomes
        ' '005'.
        sql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ' The jm1 columns come from the grouped 状況F subquery. They are null for a tb1 row that has
        ' no status row with DIV 'J'.
        sql += ", jm1.印刷F as jm1_印刷F"
        sql += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' ﾁｪｯｸ時間 is formatted as 24-hour text, for example 13:05:09, while ﾁｪｯｸ日付 is passed as
        ' stored.
        sql += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' gm1, gm2 and gm3 give the era name and start date covering gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and stuki
        ' respectively, and each is null when its GENGO join finds no row.
        sql += ", gm1.GENGO as gm1_GENGO"
        sql += ", gm1.SDATE as gm1_SDATE"
        sql += ", gm2.GENGO as gm2_GENGO"
        sql += ", gm2.SDATE as gm2_SDATE"
        sql += ", gm3.GENGO as gm3_GENGO"
        sql += ", gm3.SDATE as gm3_SDATE"
        ' VB's And binds tighter than Or, so the three-month offset applies to insurer numbers
        ' 1–299, 0 and 999, and every other number gets two months. Example: with gﾈﾝｹﾞﾂ =
        ' 2020-06-01, insurer 0 gives 2020-03-01 and insurer 500 gives 2020-04-01. IIf evaluates
        ' both DateAdd calls before choosing one.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' stuki goes into this literal through the default Date-to-String conversion, so the text
        ' follows the current thread culture. The GENGO join for stuki uses yyyyMMdd instead.
        sql += ",'" & stuki & "' as stuki"
        ' tb1 is the only table not left-joined, so the rows printed are the tb1 rows that pass
        ' the WHERE filter. A row repeats only where a join matches more than once.
        sql += " from JISY0914 as tb1"
        ' When no 保険者マスタ row matches, hm1_TNM and hm1_HNM are null. hm1_hcd is null as well,
        ' because both branches of its CASE read the missing row.
        sql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        ' 都道府県ﾏｽﾀ is joined on TCD alone, so each tb1 row is paired with every prefecture row that
        ' has the same TCD.
        sql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column has the same effect as DISTINCT, so identical 状況F rows
        ' do not multiply tb1 rows. A tb1 row still repeats once for each distinct
        ' 印刷F/ﾁｪｯｸ日付/ﾁｪｯｸ時間 combination. DIV='J' is in the ON clause, so tb1 rows with no status
        ' row are kept and get nulls.
        sql += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' Era bounds are compared as yyyyMMdd strings, and fixed-width digits sort in date order.
        ' If no GENGO row covers the date, the gm columns are null. If ranges overlap, the result
        ' rows are duplicated.
        sql += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' This is the same range test applied to gﾈﾝｹﾞﾂ. For example, 2019-05-01 becomes
        ' '20190501' and matches the GENGO row whose SDATE is not after it and whose EDATE is not
        ' before it.
        sql += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' This join formats stuki as yyyyMMdd, so the match does not depend on the culture that
        ' formats the stuki column.
        sql += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        ' gikbn1 = 0 keeps only the row for gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. gikbn1 = 1 keeps every insurer whose SEL
        ' in 保険者マスタ is 1. Any other gikbn1 value matches no row. The 300–887 range is applied in
        ' both modes, so a single insurer number outside it returns an empty result.
        sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
                " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " & _
                " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString() & "= 1))" & _
                "  and  tb1.HCD between 300 and 887"
        ' Rows come out in ascending insurer number, whichever filter mode is used.
        sql += " ORDER BY tb1.hcd "
        ' The semicolon ends the single statement that PrintExec receives.
        sql += ";"
        ' Any exception from PrintExec is rethrown, so callers see either True, False or an
        ' exception.
        Try
            ' PrintExec receives the report id and the finished SQL. If it returns False, the
            ' result stays False and no exception is raised.
            If PrintExec("J0804印", sql) = True Then
                J0804印_Print = True
            End If
        Catch ex As Exception
            ' The report id is prefixed to the message and the original exception is kept as
            ' InnerException.
            Throw New Exception("J0804印" & ex.Message, ex)
        End Try
        ' Returns the function-name variable, so the value is False unless the success branch set
        ' it.
        Return J0804印_Print
    End Function

#End Region

#Region "06 支部統計表"
    ''' <summary>
    ''' J090111印刷
    ''' </summary>
    Public Function J090111印_Print() As Boolean
        ' Follows the same build-and-print sequence as J0804印_Print. It reads JISY1011 and adds a
        ' DIV filter, and the result starts False and becomes True only when PrintExec succeeds.
        J090111印_Print = False
        Dim sql As String = ""
        sql = "select "
        ' J0111 is listed here before NENDO, TCD and HCD. This first part selects the columns
        ' ending in 1 and 2 for each group from J011x to J055x.
        sql += " tb1.J0111 as tb1_J0111"
        sql += ",tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        sql += ",tb1.J0112 as tb1_J0112"
        sql += ",tb1.J0121 as tb1_J0121"
        sql += ",tb1.J0122 as tb1_J0122"
        sql += ",tb1.J0131 as tb1_J0131"
        sql += ",tb1.J0132 as tb1_J0132"
        sql += ",tb1.J0141 as tb1_J0141"
        sql += ",tb1.J0142 as tb1_J0142"
        sql += ",tb1.J0151 as tb1_J0151"
        sql += ",tb1.J0152 as tb1_J0152"

        sql += ",tb1.J0211 as tb1_J0211"
        sql += ",tb1.J0212 as tb1_J0212"
        sql += ",tb1.J0221 as tb1_J0221"
        sql += ",tb1.J0222 as tb1_J0222"
        sql += ",tb1.J0231 as tb1_J0231"
        sql += ",tb1.J0232 as tb1_J0232"
        sql += ",tb1.J0241 as tb1_J0241"
        sql += ",tb1.J0242 as tb1_J0242"
        sql += ",tb1.J0251 as tb1_J0251"
        sql += ",tb1.J0252 as tb1_J0252"

        sql += ",tb1.J0311 as tb1_J0311"
        sql += ",tb1.J0312 as tb1_J0312"
        sql += ",tb1.J0321 as tb1_J0321"
        sql += ",tb1.J0322 as tb1_J0322"
        sql += ",tb1.J0331 as tb1_J0331"
        sql += ",tb1.J0332 as tb1_J0332"
        sql += ",tb1.J0341 as tb1_J0341"
        sql += ",tb1.J0342 as tb1_J0342"
        sql += ",tb1.J0351 as tb1_J0351"
        sql += ",tb1.J0352 as tb1_J0352"

        sql += ",tb1.J0411 as tb1_J0411"
        sql += ",tb1.J0412 as tb1_J0412"

        sql += ",tb1.J0421 as tb1_J0421"
        sql += ",tb1.J0422 as tb1_J0422"

        sql += ",tb1.J0431 as tb1_J0431"
        sql += ",tb1.J0432 as tb1_J0432"

        sql += ",tb1.J0441 as tb1_J0441"
        sql += ",tb1.J0442 as tb1_J0442"
        sql += ",tb1.J0451 as tb1_J0451"
        sql += ",tb1.J0452 as tb1_J0452"

        sql += ",tb1.J0511 as tb1_J0511"
        sql += ",tb1.J0512 as tb1_J0512"

        sql += ",tb1.J0531 as tb1_J0531"
        sql += ",tb1.J0532 as tb1_J0532"
        sql += ",tb1.J0541 as tb1_J0541"
        sql += ",tb1.J0542 as tb1_J0542"
        sql += ",tb1.J0551 as tb1_J0551"
        sql += ",tb1.J0552 as tb1_J0552"

        ' J0521 and J0522 come after the J0551 and J0552 columns instead of between J051x and
        ' J053x.
        sql += ",tb1.J0521 as tb1_J0521"
        sql += ",tb1.J0522 as tb1_J0522"

        ' From here each block adds one more column ending: 3 here, then 4, 5 and 6. Each block
        ' covers the groups from J011x to J055x.
        sql += ",tb1.J0113 as tb1_J0113"
        sql += ",tb1.J0123 as tb1_J0123"
        sql += ",tb1.J0133 as tb1_J0133"
        sql += ",tb1.J0143 as tb1_J0143"
        sql += ",tb1.J0153 as tb1_J0153"

        sql += ",tb1.J0213 as tb1_J0213"
        sql += ",tb1.J0223 as tb1_J0223"
        sql += ",tb1.J0233 as tb1_J0233"
        sql += ",tb1.J0243 as tb1_J0243"
        sql += ",tb1.J0253 as tb1_J0253"

        sql += ",tb1.J0313 as tb1_J0313"
        sql += ",tb1.J0323 as tb1_J0323"
        sql += ",tb1.J0333 as tb1_J0333"
        sql += ",tb1.J0343 as tb1_J0343"
        sql += ",tb1.J0353 as tb1_J0353"

        sql += ",tb1.J0413 as tb1_J0413"
        sql += ",tb1.J0423 as tb1_J0423"
        sql += ",tb1.J0433 as tb1_J0433"
        sql += ",tb1.J0443 as tb1_J0443"
        sql += ",tb1.J0453 as tb1_J0453"

        sql += ",tb1.J0523 as tb1_J0523"
        sql += ",tb1.J0533 as tb1_J0533"
        sql += ",tb1.J0543 as tb1_J0543"
        sql += ",tb1.J0553 as tb1_J0553"

        sql += ",tb1.J0513 as tb1_J0513"

        sql += ",tb1.J0114 as tb1_J0114"
        sql += ",tb1.J0124 as tb1_J0124"
        sql += ",tb1.J0134 as tb1_J0134"
        sql += ",tb1.J0144 as tb1_J0144"
        sql += ",tb1.J0154 as tb1_J0154"

        sql += ",tb1.J0214 as tb1_J0214"
        sql += ",tb1.J0224 as tb1_J0224"
        sql += ",tb1.J0234 as tb1_J0234"
        sql += ",tb1.J0244 as tb1_J0244"
        sql += ",tb1.J0254 as tb1_J0254"

        ' In the blocks for endings 4, 5 and 6, the J033x column is left out of the J031x–J035x
        ' run. It is added after J051x at the end of the block.
        sql += ",tb1.J0314 as tb1_J0314"
        sql += ",tb1.J0324 as tb1_J0324"
        sql += ",tb1.J0344 as tb1_J0344"
        sql += ",tb1.J0354 as tb1_J0354"

        sql += ",tb1.J0414 as tb1_J0414"
        sql += ",tb1.J0424 as tb1_J0424"
        sql += ",tb1.J0434 as tb1_J0434"
        sql += ",tb1.J0444 as tb1_J0444"
        sql += ",tb1.J0454 as tb1_J0454"

        sql += ",tb1.J0524 as tb1_J0524"
        sql += ",tb1.J0534 as tb1_J0534"
        sql += ",tb1.J0544 as tb1_J0544"
        sql += ",tb1.J0554 as tb1_J0554"

        sql += ",tb1.J0514 as tb1_J0514"
        sql += ",tb1.J0334 as tb1_J0334"

        sql += ",tb1.J0115 as tb1_J0115"
        sql += ",tb1.J0125 as tb1_J0125"
        sql += ",tb1.J0135 as tb1_J0135"
        sql += ",tb1.J0145 as tb1_J0145"
        sql += ",tb1.J0155 as tb1_J0155"

        sql += ",tb1.J0215 as tb1_J0215"
        sql += ",tb1.J0225 as tb1_J0225"
        sql += ",tb1.J0235 as tb1_J0235"
        sql += ",tb1.J0245 as tb1_J0245"
        sql += ",tb1.J0255 as tb1_J0255"

        sql += ",tb1.J0315 as tb1_J0315"
        sql += ",tb1.J0325 as tb1_J0325"
        sql += ",tb1.J0345 as tb1_J0345"
        sql += ",tb1.J0355 as tb1_J0355"

        sql += ",tb1.J0415 as tb1_J0415"
        sql += ",tb1.J0425 as tb1_J0425"
        sql += ",tb1.J0435 as tb1_J0435"
        sql += ",tb1.J0445 as tb1_J0445"
        sql += ",tb1.J0455 as tb1_J0455"

        sql += ",tb1.J0525 as tb1_J0525"
        sql += ",tb1.J0535 as tb1_J0535"
        sql += ",tb1.J0545 as tb1_J0545"
        sql += ",tb1.J0555 as tb1_J0555"

        sql += ",tb1.J0515 as tb1_J0515"
        sql += ",tb1.J0335 as tb1_J0335"

        sql += ",tb1.J0116 as tb1_J0116"
        sql += ",tb1.J0126 as tb1_J0126"
        sql += ",tb1.J0136 as tb1_J0136"
        sql += ",tb1.J0146 as tb1_J0146"
        sql += ",tb1.J0156 as tb1_J0156"

        sql += ",tb1.J0216 as tb1_J0216"
        sql += ",tb1.J0226 as tb1_J0226"
        sql += ",tb1.J0236 as tb1_J0236"
        sql += ",tb1.J0246 as tb1_J0246"
        sql += ",tb1.J0256 as tb1_J0256"

        sql += ",tb1.J0316 as tb1_J0316"
        sql += ",tb1.J0326 as tb1_J0326"
        sql += ",tb1.J0346 as tb1_J0346"
        sql += ",tb1.J0356 as tb1_J0356"

        sql += ",tb1.J0416 as tb1_J0416"
        sql += ",tb1.J0426 as tb1_J0426"
        sql += ",tb1.J0436 as tb1_J0436"
        sql += ",tb1.J0446 as tb1_J0446"
        sql += ",tb1.J0456 as tb1_J0456"

        sql += ",tb1.J0526 as tb1_J0526"
        sql += ",tb1.J0536 as tb1_J0536"
        sql += ",tb1.J0546 as tb1_J0546"
        sql += ",tb1.J0556 as tb1_J0556"

        sql += ",tb1.J0516 as tb1_J0516"
        sql += ",tb1.J0336 as tb1_J0336"

        sql += ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"
        ' This report builds its year labels with GetWarekiR, whereas J0804印 uses GetWareki. The
        ' offsets -5 to +5 are the same.
        sql += ",'" & cm.GetWarekiR(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        sql += ",'" & cm.GetWarekiR(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        sql += ",'" & cm.GetWarekiR(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        sql += ",'" & cm.GetWarekiR(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        sql += ",'" & cm.GetWarekiR(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        sql += ",'" & cm.GetWarekiR(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        sql += ",'" & cm.GetWarekiR(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        sql += ",'" & cm.GetWarekiR(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        sql += ",'" & cm.GetWarekiR(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        sql += ",'" & cm.GetWarekiR(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        sql += ",'" & cm.GetWarekiR(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
        sql += ", hm1.TNM as hm1_TNM"
        sql += ", hm1.HNM as hm1_HNM"
        sql += ", tm1.TNM as tm1_TNM"
        ' Same oldhcd-or-hcd rule as the first report. For example, insurer 12 with a null oldhcd
        ' prints '012'.
        sql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        sql += ", jm1.印刷F as jm1_印刷F"
        sql += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        sql += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        sql += ", gm1.GENGO as gm1_GENGO"
        sql += ", gm1.SDATE as gm1_SDATE"
        sql += ", gm2.GENGO as gm2_GENGO"
        sql += ", gm2.SDATE as gm2_SDATE"
        sql += ", gm3.GENGO as gm3_GENGO"
        sql += ", gm3.SDATE as gm3_SDATE"
        ' Uses the same three-or-two-month rule as J0804印. Both methods must change together for
        ' the reports to agree.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' stuki is one constant for every row. For example, with gﾈﾝｹﾞﾂ = 2021-01-01 and insurer
        ' 400 (not 0, 999 or 1–299) it goes back two months to 2020-11-01.
        sql += ",'" & stuki & "' as stuki"
        ' The WHERE clause filters on tb1.DIV, so JISY1011 must have a DIV column.
        sql += " from JISY1011 as tb1"
        sql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        sql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        sql += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' NENDO in the WHERE clause is compared with gﾈﾝﾄﾞ written by the default Date-to-String
        ' conversion. These era joins use fixed yyyyMMdd text, so the two forms of the same date
        ' can differ in layout.
        sql += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        sql += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' With gikbn1 = 1, both the SEL subquery and the 300–887 range apply, so an insurer with
        ' SEL 1 and HCD 900 is left out.
        sql += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        ' Same NENDO, prefecture and insurer filter as J0804印, plus tb1.DIV = 00, which limits
        ' rows to DIV zero.
        sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
                "  and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " & _
                "  and   ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "   and    " & gikbn1.ToString() & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD   and   HCD = tb1.HCD)  = 1   and    " & gikbn1.ToString() & "= 1))" & _
                "   and   tb1.HCD between 300 and 887" & _
                "   and   tb1.DIV = 00"
        ' The lower-case hcd is unquoted, so it names the same HCD column used in the WHERE
        ' clause.
        sql += " ORDER BY tb1.hcd "
        sql += ";"
        Try
            ' As in the first report, only a True from PrintExec sets the result.
            If PrintExec("J090111印", sql) = True Then
                J090111印_Print = True
            End If
        Catch ex As Exception
            ' The id is joined to the message with no separator, so a message "timeout" becomes
            ' "J090111印timeout". The original exception is kept as InnerException.
            Throw New Exception("J090111印" & ex.Message, ex)
        End Try
        Return J090111印_Print
    End Function
#End Region

#End Region

End Class
