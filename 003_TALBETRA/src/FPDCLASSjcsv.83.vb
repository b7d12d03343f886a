' Exports one year of rows from table JISY0823 for one prefecture to a CSV file at a path the
' caller gives. The function JY07035CV builds the SELECT by string concatenation and writes a
' quoted header line. It then reads the rows through DBJ.ExecuteSql2 and writes one
' comma-separated line per row, each passed through CNM_CUT. When no data row was written the file
' is deleted again; otherwise the row count is added to the counter JISCNT. Keep the column order
' identical in the SELECT list, the header line and the per-row concatenation, because every field
' is written by position.
Imports System.Web
Imports Microsoft.AspNet.Identity
Imports Microsoft.AspNet.Identity.Owin
Imports System.Data.Odbc
Imports System.IO
Imports System.Text

Partial Public Class FPDCLASSjcsv


    ''' <summary>
    ''' g選択 chooses the insurer filter: 0 means only the insurer in pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 means every
    ''' insurer flagged SEL=1 in 保険者マスタ. pﾈﾝﾄﾞ is compared as text, while pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
    ''' pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ are reduced to numbers with Val. A failure inside the Try reaches the caller as
    ''' an exception rather than as a False result.
    ''' </summary>
    Function JY07035CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Declared at method scope and initialised to Nothing so that Finally can tell whether a
        ' reader was ever obtained and dispose it even after a failure partway through.
        Dim mysqldr As OdbcDataReader = Nothing
        ' Holds the full SQL text; it is built up field by field below and used once in the
        ' ExecuteSql2 call.
        Dim mySqlx As String = ""
        ' Rebuilt from empty for each data row and written as one CSV line.
        Dim mystrCSV As String = ""
        ' Records whether myWriter still needs closing. The normal path clears it after closing,
        ' so Finally closes the writer only when an exception skipped that step.
        Dim IsOpen As Boolean = False
        ' Counts data rows written, not the header. Finally uses it to decide whether the file is
        ' kept and counted or deleted.
        Dim Ix As Integer = 0

        '集計表 SQL文設定
        mySqlx = "SELECT "
        ' Every column gets a tb1_ alias, and the row loop reads the reader by these alias names,
        ' so renaming an alias means changing the matching mysqldr lookup too.
        mySqlx = mySqlx & " tb1.TCD As tb1_TCD"         '都道府県番号
        mySqlx = mySqlx & ",tb1.NENDO As tb1_NENDO"     '年度
        mySqlx = mySqlx & ",tb1.HCD As tb1_HCD"         '保険者番号
        ' From here the J columns appear in the same order as the header codes and the row fields
        ' below. The numbering has gaps (for example no J0014 or J0020), and those gaps are
        ' repeated exactly in both other lists.
        mySqlx = mySqlx & ",tb1.J0001 As tb1_J0001"
        mySqlx = mySqlx & ",tb1.J0011 As tb1_J0011"
        mySqlx = mySqlx & ",tb1.J0012 As tb1_J0012"
        mySqlx = mySqlx & ",tb1.J0013 As tb1_J0013"
        mySqlx = mySqlx & ",tb1.J0015 As tb1_J0015"
        mySqlx = mySqlx & ",tb1.J0016 As tb1_J0016"
        mySqlx = mySqlx & ",tb1.J0017 As tb1_J0017"
        mySqlx = mySqlx & ",tb1.J0018 As tb1_J0018"
        mySqlx = mySqlx & ",tb1.J0019 As tb1_J0019"
        mySqlx = mySqlx & ",tb1.J0021 As tb1_J0021"
        mySqlx = mySqlx & ",tb1.J0022 As tb1_J0022"
        mySqlx = mySqlx & ",tb1.J0023 As tb1_J0023"
        mySqlx = mySqlx & ",tb1.J0025 As tb1_J0025"
        mySqlx = mySqlx & ",tb1.J0026 As tb1_J0026"
        mySqlx = mySqlx & ",tb1.J0027 As tb1_J0027"
        mySqlx = mySqlx & ",tb1.J0028 As tb1_J0028"
        mySqlx = mySqlx & ",tb1.J0029 As tb1_J0029"
        mySqlx = mySqlx & ",tb1.J0031 As tb1_J0031"
        mySqlx = mySqlx & ",tb1.J0032 As tb1_J0032"
        mySqlx = mySqlx & ",tb1.J0033 As tb1_J0033"
        mySqlx = mySqlx & ",tb1.J0035 As tb1_J0035"
        mySqlx = mySqlx & ",tb1.J0036 As tb1_J0036"
        mySqlx = mySqlx & ",tb1.J0037 As tb1_J0037"
        mySqlx = mySqlx & ",tb1.J0038 As tb1_J0038"
        mySqlx = mySqlx & ",tb1.J0039 As tb1_J0039"
        mySqlx = mySqlx & ",tb1.J0041 As tb1_J0041"
        mySqlx = mySqlx & ",tb1.J0042 As tb1_J0042"
        mySqlx = mySqlx & ",tb1.J0043 As tb1_J0043"
        mySqlx = mySqlx & ",tb1.J0045 As tb1_J0045"
        mySqlx = mySqlx & ",tb1.J0046 As tb1_J0046"
        mySqlx = mySqlx & ",tb1.J0047 As tb1_J0047"
        mySqlx = mySqlx & ",tb1.J0048 As tb1_J0048"
        mySqlx = mySqlx & ",tb1.J0049 As tb1_J0049"
        mySqlx = mySqlx & ",tb1.J0051 As tb1_J0051"
        mySqlx = mySqlx & ",tb1.J0052 As tb1_J0052"
        mySqlx = mySqlx & ",tb1.J0053 As tb1_J0053"
        mySqlx = mySqlx & ",tb1.J0055 As tb1_J0055"
        mySqlx = mySqlx & ",tb1.J0056 As tb1_J0056"
        mySqlx = mySqlx & ",tb1.J0057 As tb1_J0057"
        mySqlx = mySqlx & ",tb1.J0058 As tb1_J0058"
        mySqlx = mySqlx & ",tb1.J0059 As tb1_J0059"
        mySqlx = mySqlx & ",tb1.J0061 As tb1_J0061"
        mySqlx = mySqlx & ",tb1.J0062 As tb1_J0062"
        mySqlx = mySqlx & ",tb1.J0071 As tb1_J0071"
        mySqlx = mySqlx & ",tb1.J0072 As tb1_J0072"
        mySqlx = mySqlx & ",tb1.J0073 As tb1_J0073"
        mySqlx = mySqlx & ",tb1.J0075 As tb1_J0075"
        mySqlx = mySqlx & ",tb1.J0076 As tb1_J0076"
        mySqlx = mySqlx & ",tb1.J0078 As tb1_J0078"
        mySqlx = mySqlx & ",tb1.J0079 As tb1_J0079"
        mySqlx = mySqlx & ",tb1.J0081 As tb1_J0081"
        mySqlx = mySqlx & ",tb1.J0082 As tb1_J0082"
        mySqlx = mySqlx & ",tb1.J0083 As tb1_J0083"
        mySqlx = mySqlx & ",tb1.J0085 As tb1_J0085"
        mySqlx = mySqlx & ",tb1.J0086 As tb1_J0086"
        mySqlx = mySqlx & ",tb1.J0088 As tb1_J0088"
        mySqlx = mySqlx & ",tb1.J0089 As tb1_J0089"
        mySqlx = mySqlx & ",tb1.J0091 As tb1_J0091"
        mySqlx = mySqlx & ",tb1.J0092 As tb1_J0092"
        mySqlx = mySqlx & ",tb1.J0093 As tb1_J0093"
        mySqlx = mySqlx & ",tb1.J0095 As tb1_J0095"
        mySqlx = mySqlx & ",tb1.J0096 As tb1_J0096"
        mySqlx = mySqlx & ",tb1.J0098 As tb1_J0098"
        mySqlx = mySqlx & ",tb1.J0099 As tb1_J0099"
        mySqlx = mySqlx & ",tb1.J0101 As tb1_J0101"
        mySqlx = mySqlx & ",tb1.J0102 As tb1_J0102"
        mySqlx = mySqlx & ",tb1.J0103 As tb1_J0103"
        mySqlx = mySqlx & ",tb1.J0105 As tb1_J0105"
        mySqlx = mySqlx & ",tb1.J0106 As tb1_J0106"
        mySqlx = mySqlx & ",tb1.J0108 As tb1_J0108"
        mySqlx = mySqlx & ",tb1.J0109 As tb1_J0109"
        mySqlx = mySqlx & ",tb1.J0111 As tb1_J0111"
        mySqlx = mySqlx & ",tb1.J0112 As tb1_J0112"
        mySqlx = mySqlx & ",tb1.J0113 As tb1_J0113"
        mySqlx = mySqlx & ",tb1.J0115 As tb1_J0115"
        mySqlx = mySqlx & ",tb1.J0116 As tb1_J0116"
        mySqlx = mySqlx & ",tb1.J0118 As tb1_J0118"
        mySqlx = mySqlx & ",tb1.J0119 As tb1_J0119"
        mySqlx = mySqlx & ",tb1.J0121 As tb1_J0121"
        mySqlx = mySqlx & ",tb1.J0122 As tb1_J0122"
        mySqlx = mySqlx & ",tb1.J0131 As tb1_J0131"
        mySqlx = mySqlx & ",tb1.J0132 As tb1_J0132"
        mySqlx = mySqlx & ",tb1.J0133 As tb1_J0133"
        mySqlx = mySqlx & ",tb1.J0135 As tb1_J0135"
        mySqlx = mySqlx & ",tb1.J0136 As tb1_J0136"
        mySqlx = mySqlx & ",tb1.J0137 As tb1_J0137"
        mySqlx = mySqlx & ",tb1.J0138 As tb1_J0138"
        mySqlx = mySqlx & ",tb1.J0139 As tb1_J0139"
        mySqlx = mySqlx & ",tb1.J0141 As tb1_J0141"
        mySqlx = mySqlx & ",tb1.J0142 As tb1_J0142"
        mySqlx = mySqlx & ",tb1.J0143 As tb1_J0143"
        mySqlx = mySqlx & ",tb1.J0145 As tb1_J0145"
        mySqlx = mySqlx & ",tb1.J0146 As tb1_J0146"
        mySqlx = mySqlx & ",tb1.J0147 As tb1_J0147"
        mySqlx = mySqlx & ",tb1.J0148 As tb1_J0148"
        mySqlx = mySqlx & ",tb1.J0149 As tb1_J0149"
        mySqlx = mySqlx & ",tb1.J0151 As tb1_J0151"
        mySqlx = mySqlx & ",tb1.J0152 As tb1_J0152"
        mySqlx = mySqlx & ",tb1.J0161 As tb1_J0161"
        mySqlx = mySqlx & ",tb1.J0162 As tb1_J0162"
        mySqlx = mySqlx & ",tb1.J0163 As tb1_J0163"
        mySqlx = mySqlx & ",tb1.J0165 As tb1_J0165"
        mySqlx = mySqlx & ",tb1.J0166 As tb1_J0166"
        mySqlx = mySqlx & ",tb1.J0167 As tb1_J0167"
        mySqlx = mySqlx & ",tb1.J0168 As tb1_J0168"
        mySqlx = mySqlx & ",tb1.J0169 As tb1_J0169"
        mySqlx = mySqlx & ",tb1.J0171 As tb1_J0171"
        mySqlx = mySqlx & ",tb1.J0172 As tb1_J0172"
        mySqlx = mySqlx & ",tb1.J0173 As tb1_J0173"
        mySqlx = mySqlx & ",tb1.J0175 As tb1_J0175"
        mySqlx = mySqlx & ",tb1.J0176 As tb1_J0176"
        mySqlx = mySqlx & ",tb1.J0177 As tb1_J0177"
        mySqlx = mySqlx & ",tb1.J0178 As tb1_J0178"
        mySqlx = mySqlx & ",tb1.J0179 As tb1_J0179"
        mySqlx = mySqlx & ",tb1.J0181 As tb1_J0181"
        mySqlx = mySqlx & ",tb1.J0182 As tb1_J0182"
        mySqlx = mySqlx & ",tb1.J0191 As tb1_J0191"
        mySqlx = mySqlx & ",tb1.J0192 As tb1_J0192"
        mySqlx = mySqlx & ",tb1.J0193 As tb1_J0193"
        ' The query reads one table with no join; the insurer name is fetched separately for each
        ' row through Refer in the loop.
        mySqlx = mySqlx & " from JISY0823 As tb1 "
        ' The year is quoted with single quotes doubled, and the prefecture and insurer numbers go
        ' through Val, so non-numeric text becomes 0. With g選択=0 and pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ "12", only
        ' HCD=12 matches, because "0=0" holds and the second branch's "0=1" fails. With g選択=1 the
        ' first branch fails on "1=0", and rows pass when their 保険者マスタ SEL is 1. Any other g選択
        ' value fails both branches, giving no rows. Every case is also limited to HCD from 1 to
        ' 299.
        mySqlx = mySqlx & " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & " and " & " tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & " " & " and " & " ((tb1.HCD=" & CStr(Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)) & " " & " and " & " " & CStr(g選択) & "=0 or " & " (select SEL from 保険者マスタ where TCD=tb1.TCD " & " and " & " HCD=tb1.HCD)=1 " & " and " & " " & CStr(g選択) & "=1)) " & "and tb1.HCD between 001 and 299 "
        ' Sorting by year then insurer number fixes the line order in the CSV; within a single
        ' year this is simply ascending HCD.
        mySqlx = mySqlx & " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' The function value stays False unless control reaches the assignment at the end.
        JY07035CV = False

        '-- CSV出力
        Dim myEncoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' The False argument overwrites any existing file at pPATH. The writer is created before
        ' the Try, so a failure to open the path escapes without the "JY07035CV" prefix and
        ' without the cleanup in Finally.
        Dim myWriter As New System.IO.StreamWriter(pPATH, False, myEncoding)
        ' Set right after the open succeeds so that Finally knows the writer must be closed.
        IsOpen = True
        ' Everything after the file is opened runs inside this block, so the file is always closed
        ' and possibly deleted in Finally.
        Try
            '-- タイトル出力
            Dim myTitle As String = ""
            ' Every header field is wrapped in double quotes. The first three are fixed labels for
            ' the year, insurer number and insurer name, and the rest are the raw column codes.
            myTitle = myTitle & """年度"""
            myTitle = myTitle & "," & """保険者番号"""
            myTitle = myTitle & "," & """保険者名"""
            ' From here the header lists the J codes in the same order as the SELECT, so column
            ' positions in the CSV line up with the data fields below.
            myTitle = myTitle & "," & """J0001"""            '国民健康保険加入者数
            myTitle = myTitle & "," & """J0011"""            '入院医療費の総額（外来分を除く）_2014プラン
            myTitle = myTitle & "," & """J0012"""            '入院医療費の総額（医療密度）_2014プラン
            myTitle = myTitle & "," & """J0013"""            '入院医療費の総額（年齢調整後の単価）_2014プラン
            myTitle = myTitle & "," & """J0015"""            '外来医療費の総額（入院分を除く）_2014プラン
            myTitle = myTitle & "," & """J0016"""            '外来医療費の総額（医療密度）_2014プラン
            myTitle = myTitle & "," & """J0017"""            '外来医療費の総額（年齢調整後の単価）_2014プラン
            myTitle = myTitle & "," & """J0018"""            '一人当たりの医療費の総額（入院分を除く）_2014プラン
            myTitle = myTitle & "," & """J0019"""            '一人当たりの医療費の総額（年齢調整後の単価）_2014プラン
            myTitle = myTitle & "," & """J0021"""            '入院件数（全加入者）_2014プラン
            myTitle = myTitle & "," & """J0022"""            '入院件数（密度）_2014プラン
            myTitle = myTitle & "," & """J0023"""            '入院件数（45～74歳人口10万対）_2014プラン
            myTitle = myTitle & "," & """J0025"""            '外来件数（全加入者）_2014プラン
            myTitle = myTitle & "," & """J0026"""            '外来件数（密度）_2014プラン
            myTitle = myTitle & "," & """J0027"""            '外来件数（45～74歳人口10万対）_2014プラン
            myTitle = myTitle & "," & """J0028"""            '入院と外来を合わせた医療費の計_2014プラン（旧）
            myTitle = myTitle & "," & """J0029"""            '入院と外来を合わせた医療費の計_2014プラン
            myTitle = myTitle & "," & """J0031"""            '糖尿病の目的疾患別総医療費_2014プラン
            myTitle = myTitle & "," & """J0032"""            '糖尿病の目的疾患別総医療費（全体構成比）_2014プラン
            myTitle = myTitle & "," & """J0033"""            '糖尿病の目的疾患別総医療費（内訳構成比）_2014プラン
            myTitle = myTitle & "," & """J0035"""            '高血圧症の目的疾患別総医療費_2014プラン
            myTitle = myTitle & "," & """J0036"""            '高血圧症の目的疾患別総医療費（全体構成比）_2014プラン
            myTitle = myTitle & "," & """J0037"""            '高血圧症の目的疾患別総医療費（内訳構成比）_2014プラン
            myTitle = myTitle & "," & """J0038"""            '脂質異常症の目的疾患別総医療費_2014プラン
            myTitle = myTitle & "," & """J0039"""            '脂質異常症の目的疾患別総医療費（全体構成比）_2014プラン
            myTitle = myTitle & "," & """J0041"""            '脂質異常症の目的疾患別総医療費（内訳構成比）_2014プラン
            myTitle = myTitle & "," & """J0042"""            '虚血性心疾患の目的疾患別総医療費_2014プラン
            myTitle = myTitle & "," & """J0043"""            '虚血性心疾患の目的疾患別総医療費（全体構成比）_2014プラン
            myTitle = myTitle & "," & """J0045"""            '虚血性心疾患の目的疾患別総医療費（内訳構成比）_2014プラン
            myTitle = myTitle & "," & """J0046"""            '脳血管疾患の目的疾患別総医療費_2014プラン
            myTitle = myTitle & "," & """J0047"""            '脳血管疾患の目的疾患別総医療費（全体構成比）_2014プラン
            myTitle = myTitle & "," & """J0048"""            '脳血管疾患の目的疾患別総医療費（内訳構成比）_2014プラン
            myTitle = myTitle & "," & """J0049"""            '悪性新生物の目的疾患別総医療費_2014プラン
            myTitle = myTitle & "," & """J0051"""            '悪性新生物の目的疾患別総医療費（全体構成比）_2014プラン
            myTitle = myTitle & "," & """J0052"""            '悪性新生物の目的疾患別総医療費（内訳構成比）_2014プラン
            myTitle = myTitle & "," & """J0053"""            '筋・骨格の目的疾患別総医療費_2014プラン
            myTitle = myTitle & "," & """J0055"""            '筋・骨格の目的疾患別総医療費（全体構成比）_2014プラン
            myTitle = myTitle & "," & """J0056"""            '筋・骨格の目的疾患別総医療費（内訳構成比）_2014プラン
            myTitle = myTitle & "," & """J0057"""            '精神の目的疾患別総医療費_2014プラン
            myTitle = myTitle & "," & """J0058"""            '精神の目的疾患別総医療費（全体構成比）_2014プラン
            myTitle = myTitle & "," & """J0059"""            '精神の目的疾患別総医療費（内訳構成比）_2014プラン
            myTitle = myTitle & "," & """J0061"""            '高血圧症の計（件数）_2014プラン
            myTitle = myTitle & "," & """J0062"""            '高血圧症の計（1件あたり日数）_2014プラン
            myTitle = myTitle & "," & """J0071"""            '脂質異常症の計（件数）_2014プラン
            myTitle = myTitle & "," & """J0072"""            '脂質異常症の計（1件あたり日数）_2014プラン
            myTitle = myTitle & "," & """J0073"""            '糖尿病の計（件数）_2014プラン
            myTitle = myTitle & "," & """J0075"""            '糖尿病の計（1件あたり日数）_2014プラン
            myTitle = myTitle & "," & """J0076"""            '虚血性心疾患の計（件数）_2014プラン
            myTitle = myTitle & "," & """J0078"""            '虚血性心疾患の計（1件あたり日数）_2014プラン
            myTitle = myTitle & "," & """J0079"""            '脳梗塞の計（件数）_2014プラン
            myTitle = myTitle & "," & """J0081"""            '脳梗塞の計（1件あたり日数）_2014プラン
            myTitle = myTitle & "," & """J0082"""            'がんの計（件数）_2014プラン
            myTitle = myTitle & "," & """J0083"""            'がん（医療密度）_2014プラン
            myTitle = myTitle & "," & """J0085"""            '筋・骨格の計（件数）_2014プラン
            myTitle = myTitle & "," & """J0086"""            '精神の計（件数）_2014プラン
            myTitle = myTitle & "," & """J0088"""            '入院外・レセプト件数（医療密度）_2014プラン
            myTitle = myTitle & "," & """J0089"""            '入院外・一般_かかりつけ医なし_レセプト件数_2014プラン
            myTitle = myTitle & "," & """J0091"""            '入院外・一般_かかりつけ医なし_レセプト件数（加入者数千対）_2014プラン
            myTitle = myTitle & "," & """J0092"""            '入院外・一般_かかりつけ医あり_レセプト件数_2014プラン
            myTitle = myTitle & "," & """J0093"""            '入院外・一般_かかりつけ医あり_レセプト件数（加入者数千対）_2014プラン
            myTitle = myTitle & "," & """J0095"""            '入院外・高齢受給者_一般_被保険者_かかりつけ医なし_レセプト件数_2014プラン
            myTitle = myTitle & "," & """J0096"""            '入院外・高齢受給者_一般_被保険者_かかりつけ医なし_レセプト件数（一般被保険者数千対）_2014プラン
            myTitle = myTitle & "," & """J0098"""            '入院外・高齢受給者_一般_被保険者_かかりつけ医あり_レセプト件数_2014プラン
            myTitle = myTitle & "," & """J0099"""            '入院外・高齢受給者_一般_被保険者_かかりつけ医あり_レセプト件数（一般被保険者数千対）_2014プラン
            myTitle = myTitle & "," & """J0101"""            '入院外・未就学者_本人_かかりつけ医なし_レセプト件数_2014プラン
            myTitle = myTitle & "," & """J0102"""            '入院外・未就学者_本人_かかりつけ医なし_レセプト件数（未就学者数千対）_2014プラン
            myTitle = myTitle & "," & """J0103"""            '入院外・未就学者_本人_かかりつけ医あり_レセプト件数_2014プラン
            myTitle = myTitle & "," & """J0105"""            '入院外・未就学者_本人_かかりつけ医あり_レセプト件数（未就学者数千対）_2014プラン
            myTitle = myTitle & "," & """J0106"""            '入院外・未就学者_家族_かかりつけ医なし_レセプト件数_2014プラン
            myTitle = myTitle & "," & """J0108"""            '入院外・未就学者_家族_かかりつけ医なし_レセプト件数（未就学者数千対）_2014プラン
            myTitle = myTitle & "," & """J0109"""            '入院外・未就学者_家族_かかりつけ医あり_レセプト件数_2014プラン
            myTitle = myTitle & "," & """J0111"""            '入院外・未就学者_家族_かかりつけ医あり_レセプト件数（未就学者数千対）_2014プラン
            myTitle = myTitle & "," & """J0112"""            '入院外・低所得者_かかりつけ医なし_レセプト件数_2014プラン
            myTitle = myTitle & "," & """J0113"""            '入院外・低所得者_かかりつけ医なし_レセプト件数（低所得者数<被保険者数>千対）_2014プラン
            myTitle = myTitle & "," & """J0115"""            '入院外・低所得者_かかりつけ医あり_レセプト件数_2014プラン
            myTitle = myTitle & "," & """J0116"""            '入院外・低所得者_かかりつけ医あり_レセプト件数（低所得者数<被保険者数>千対）_2014プラン
            myTitle = myTitle & "," & """J0118"""            '入院レセプト件数・医療密度_2014プラン
            myTitle = myTitle & "," & """J0119"""            '入院レセプト件数・加入者数千対_2014プラン
            myTitle = myTitle & "," & """J0121"""            '入院レセプト件数・75歳以上_医療密度_2014プラン
            myTitle = myTitle & "," & """J0122"""            '入院レセプト件数・75歳以上_加入者数千対_2014プラン
            myTitle = myTitle & "," & """J0131"""            '高血圧性疾患_件数_一般_被保険者_2014プラン
            myTitle = myTitle & "," & """J0132"""            '高血圧性疾患_件数_一般_被保険者_被保険者千対_2014プラン
            myTitle = myTitle & "," & """J0133"""            '高血圧性疾患_件数_一般_被扶養者_2014プラン
            myTitle = myTitle & "," & """J0135"""            '高血圧性疾患_件数_退職_被保険者_2014プラン
            myTitle = myTitle & "," & """J0136"""            '高血圧性疾患_件数_退職_被保険者_被保険者千対_2014プラン
            myTitle = myTitle & "," & """J0137"""            '高血圧性疾患_件数_退職_被扶養者_2014プラン
            myTitle = myTitle & "," & """J0138"""            '高血圧性疾患_件数_一般_一般_2014プラン
            myTitle = myTitle & "," & """J0139"""            '高血圧性疾患_件数_一般_一般_被保険者千対_2014プラン
            myTitle = myTitle & "," & """J0141"""            '高血圧性疾患_件数_一般_退職_2014プラン
            myTitle = myTitle & "," & """J0142"""            '高血圧性疾患_件数_一般_退職_被保険者千対_2014プラン
            myTitle = myTitle & "," & """J0143"""            '糖尿病_件数_一般_被保険者_2014プラン
            myTitle = myTitle & "," & """J0145"""            '糖尿病_件数_一般_被保険者_被保険者千対_2014プラン
            myTitle = myTitle & "," & """J0146"""            '糖尿病_件数_一般_被扶養者_2014プラン
            myTitle = myTitle & "," & """J0147"""            '糖尿病_件数_一般_一般_2014プラン
            myTitle = myTitle & "," & """J0148"""            '糖尿病_件数_一般_一般_被保険者千対_2014プラン
            myTitle = myTitle & "," & """J0149"""            '糖尿病_件数_一般_退職_2014プラン
            myTitle = myTitle & "," & """J0151"""            '糖尿病_件数_一般_退職_被保険者千対_2014プラン
            myTitle = myTitle & "," & """J0152"""
            myTitle = myTitle & "," & """J0161"""            '脂質異常症_件数_一般_被保険者_2014プラン
            myTitle = myTitle & "," & """J0162"""            '脂質異常症_件数_一般_被保険者_被保険者千対_2014プラン
            myTitle = myTitle & "," & """J0163"""            '脂質異常症_件数_一般_被扶養者_2014プラン
            myTitle = myTitle & "," & """J0165"""            '脂質異常症_件数_退職_被保険者_2014プラン
            myTitle = myTitle & "," & """J0166"""            '脂質異常症_件数_退職_被保険者_被保険者千対_2014プラン
            myTitle = myTitle & "," & """J0167"""            '脂質異常症_件数_退職_被扶養者_2014プラン
            myTitle = myTitle & "," & """J0168"""            '脂質異常症_件数_一般_一般_2014プラン
            myTitle = myTitle & "," & """J0169"""            '脂質異常症_件数_一般_一般_被保険者千対_2014プラン
            myTitle = myTitle & "," & """J0171"""            '脂質異常症_件数_一般_退職_2014プラン
            myTitle = myTitle & "," & """J0172"""            '脂質異常症_件数_一般_退職_被保険者千対_2014プラン
            myTitle = myTitle & "," & """J0173"""            '虚血性心疾患_件数_一般_被保険者_2014プラン
            myTitle = myTitle & "," & """J0175"""            '虚血性心疾患_件数_一般_被保険者_被保険者千対_2014プラン
            myTitle = myTitle & "," & """J0176"""            '虚血性心疾患_件数_一般_被扶養者_2014プラン
            myTitle = myTitle & "," & """J0177"""            '虚血性心疾患_件数_一般_一般_2014プラン
            myTitle = myTitle & "," & """J0178"""            '虚血性心疾患_件数_一般_一般_被保険者千対_2014プラン
            myTitle = myTitle & "," & """J0179"""            '虚血性心疾患_件数_一般_退職_2014プラン
            myTitle = myTitle & "," & """J0181"""            '虚血性心疾患_件数_一般_退職_被保険者千対_2014プラン
            myTitle = myTitle & "," & """J0182"""            '脳梗塞_件数_一般_被保険者_被保険者千対_2014プラン
            myTitle = myTitle & "," & """J0191"""            '脳梗塞_件数_一般_一般_2014プラン
            myTitle = myTitle & "," & """J0192"""            '脳梗塞_件数_一般_一般_被保険者千対_2014プラン
            myTitle = myTitle & "," & """J0193"""            '加入者あたり医療費_健保組合平均との比較②_2014プラン
            ' The header goes out before the query runs, so even an empty result briefly leaves a
            ' one-line file, which Finally then removes because Ix is still 0.
            myWriter.WriteLine(myTitle)

            'COUNT数取得
            mysqldr = DBJ.ExecuteSql2(mySqlx, (-1))
            ' The reader comes from DBJ.ExecuteSql2 with the built SQL. With no rows the loop is
            ' skipped, Ix stays 0 and the file is deleted in Finally.
            If mysqldr.HasRows Then
                ' Each Read advances one row in the ORDER BY order, and each row produces exactly
                ' one output line.
                Do While mysqldr.Read

                    ' Clearing the buffer here keeps fields from the previous row out of this
                    ' line.
                    mystrCSV = ""
                    ' The year is converted by GetWareki2 with the format "ggJJ年度" and written as
                    ' a quoted text field.
                    mystrCSV = mystrCSV & """" & GetWareki2(CStr(mysqldr("tb1_NENDO")), "ggJJ年度") & """"                                     '年度
                    ' Val turns the insurer number into a Double, and the "000" format pads it to
                    ' three digits, so HCD 7 is written as 007 and 123 as 123. The field is not
                    ' quoted.
                    mystrCSV = mystrCSV & "," & Val(mysqldr("tb1_HCD")).ToString("000")                                                         '保険者番号
                    ' Refer looks up HNM in 保険者マスタ for this row's TCD and HCD; the lookup runs
                    ' twice, once for the test and once for the value. A non-empty name is quoted
                    ' with inner double quotes doubled, so a name containing one " gets two. An
                    ' empty result leaves the field blank between commas.
                    mystrCSV = mystrCSV & "," & If(Refer("保険者マスタ", "HNM", CStr("TCD=" & mysqldr("tb1_TCD") & " AND " & "HCD" & "=" & mysqldr("tb1_HCD"))) <> "", """" & Replace(Refer("保険者マスタ", "HNM", CStr("TCD=" & mysqldr("tb1_TCD") & " AND " & "HCD" & "=" & mysqldr("tb1_HCD"))), """", """""") & """", "")   '保険者名

                    ' Only this column and J0193 are normalised: the value is parsed as Decimal,
                    ' scaled by 100000000, truncated toward zero by Fix and scaled back. For
                    ' example, 1234.567890129 becomes 123456789012.9, then 123456789012, and is
                    ' written as 1234.56789012. A value with fewer digits is padded, so 5 is
                    ' written as 5.00000000. A NULL in either column makes the conversion throw,
                    ' which aborts the export through the Catch.
                    mystrCSV = mystrCSV & "," & (Fix(Decimal.Parse(CStr(mysqldr("tb1_J0001"))) * 100000000) / 100000000).ToString("0.00000000")       '国民健康保険被保険者数
                    ' The remaining J fields are appended as the reader's values converted to
                    ' text, with no quoting, rounding or fixed format. Their text form therefore
                    ' depends on the column types returned by the query.
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0011")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0012")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0013")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0015")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0016")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0017")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0018")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0019")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0021")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0022")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0023")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0025")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0026")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0027")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0028")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0029")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0031")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0032")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0033")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0035")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0036")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0037")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0038")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0039")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0041")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0042")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0043")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0045")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0046")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0047")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0048")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0049")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0051")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0052")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0053")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0055")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0056")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0057")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0058")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0059")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0061")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0062")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0071")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0072")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0073")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0075")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0076")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0078")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0079")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0081")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0082")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0083")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0085")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0086")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0088")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0089")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0091")
                    ' The same plain appending continues for every column up to J0192, in the
                    ' SELECT order.
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0092")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0093")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0095")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0096")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0098")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0099")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0101")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0102")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0103")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0105")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0106")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0108")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0109")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0111")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0112")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0113")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0115")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0116")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0118")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0119")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0121")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0122")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0131")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0132")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0133")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0135")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0136")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0137")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0138")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0139")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0141")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0142")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0143")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0145")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0146")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0147")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0148")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0149")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0151")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0152")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0161")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0162")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0163")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0165")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0166")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0167")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0168")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0169")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0171")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0172")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0173")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0175")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0176")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0177")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0178")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0179")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0181")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0182")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0191")
                    mystrCSV = mystrCSV & "," & mysqldr("tb1_J0192")
                    ' The last field gets the same eight-decimal truncation as J0001. The finished
                    ' line then goes through CNM_CUT before it is written, and Ix is incremented
                    ' once per line.
                    mystrCSV = mystrCSV & "," & (Fix(Decimal.Parse(CStr(mysqldr("tb1_J0193"))) * 100000000) / 100000000).ToString("0.00000000")      '加入者あたり医療費_健保組合平均との比較②_2014プラン

                    '行出力
                    myWriter.WriteLine(CNM_CUT(mystrCSV))

                    '件数セット
                    Ix += 1
                Loop
            End If

            ' Closing here on the normal path flushes the buffered text to disk before the row
            ' count is judged in Finally.
            myWriter.Close()
            ' Clearing the flag stops Finally from closing the writer a second time.
            IsOpen = False

        Catch ex As System.Exception
            ' Any failure in the header, the query or the row loop is rethrown with the function
            ' name prefixed to the message and the original kept as the inner exception. Finally
            ' still runs first, so the file is closed and possibly deleted before the caller sees
            ' the error.
            Throw New System.Exception("JY07035CV " & ex.Message, ex)
        Finally
            ' True only when an exception skipped the close above. Closing here releases the file
            ' before the delete check below.
            If IsOpen Then
                myWriter.Close()
            End If

            ' Because Finally runs after failures too, a failure before the first data row also
            ' removes the partial file. A failure after some rows keeps the partial file and still
            ' adds those rows to JISCNT before the exception propagates. The writer must already
            ' be closed here, because the file could not otherwise be deleted while still open.
            If Ix = 0 And IO.File.Exists(pPATH) Then
                ' Removing an empty export means callers find no file at pPATH when nothing
                ' matched, rather than a header-only file.
                IO.File.Delete(pPATH)
            Else
                ' JISCNT is not declared in this function. It accumulates the number of data rows
                ' written across calls, so a caller can run several exports and read the total
                ' afterwards.
                JISCNT += Ix
            End If

            ' Nothing means the query was never executed or failed before returning a reader, and
            ' there is nothing to release.
            If mysqldr IsNot Nothing Then
                ' Disposing the reader releases its result set; this runs on both the success and
                ' the failure paths.
                mysqldr.Dispose()
            End If
        End Try

        ' Reached only when the Try finished without an exception, so True means the query ran and
        ' every row read was written, including the case of zero rows, where the file was deleted.
        JY07035CV = True
    End Function

End Class
