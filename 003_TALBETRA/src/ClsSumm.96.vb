' Accumulates per-report figures into one summary row. For the year and prefecture code held in
' shared fields (gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ), JB61集6 finds the JB06011 row with HCD 888. For each HCD
' from 300 to 887 that has matching JISY081 and JISY091 rows and is flagged J_ADD = 1 in 報告マスタ, it
' adds that pair's figures into the 888 row. Each qualifying HCD is one outer row: the target row
' is read fresh by PKSEQ, new column values are derived, and an UPDATE writes them back. Because
' every pass rereads what the previous pass wrote, the additions build up across HCDs.
Imports System.Data.Odbc

Partial Public Class ClsSumm

#Region "地方単独事業費（補助＋単独)調（地方財政状況調査）-集6"
    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''     地方単独事業費（補助＋単独)調（地方財政状況調査）-集6の取得</summary>
    ''' <returns>
    '''     取得の成否</returns>
    ''' <remarks>
    ''' </remarks>
    ''' --------------------------------------------------------------------------------
    Public Function JB61集6() As Boolean
        ' Outer reader over the joined rows. Each row holds the PKSEQ of an HCD 888 row together
        ' with one qualifying HCD's tb2 and tb3 figures.
        Dim myReader As OdbcDataReader = Nothing
        ' Inner reader holding the current stored state of the target row; it is opened and
        ' disposed once per outer row.
        Dim myReader2 As OdbcDataReader = Nothing
        ' Stays False unless the whole loop finishes. On any error the method throws instead of
        ' returning, so a caller sees either True or an exception. It also returns True when no
        ' rows qualify.
        Dim blnRetValue As Boolean = False

        '基本情報の取得
        Dim strSQL As String = "select "
        ' Only the key of the target row is taken from tb1 here. Its column values are read
        ' separately inside the loop, so each pass sees the totals written by the pass before.
        strSQL &= " tb1.PKSEQ as tb1_PKSEQ"
        ' The same sixteen J-columns are pulled from both source tables, so each derived value can
        ' add the tb2 and tb3 figures side by side.
        strSQL &= ",tb2.J0021 as tb2_J0021"
        strSQL &= ",tb2.J0018 as tb2_J0018"
        strSQL &= ",tb2.J0019 as tb2_J0019"
        strSQL &= ",tb2.J0017 as tb2_J0017"
        strSQL &= ",tb2.J0025 as tb2_J0025"
        strSQL &= ",tb2.J0024 as tb2_J0024"
        strSQL &= ",tb2.J0028 as tb2_J0028"
        strSQL &= ",tb2.J0038 as tb2_J0038"
        strSQL &= ",tb2.J0048 as tb2_J0048"
        strSQL &= ",tb2.J0049 as tb2_J0049"
        strSQL &= ",tb2.J0047 as tb2_J0047"
        strSQL &= ",tb2.J0058 as tb2_J0058"
        strSQL &= ",tb2.J0059 as tb2_J0059"
        strSQL &= ",tb2.J0057 as tb2_J0057"
        strSQL &= ",tb2.J0039 as tb2_J0039"
        strSQL &= ",tb2.J0037 as tb2_J0037"
        strSQL &= ",tb3.J0021 as tb3_J0021"
        strSQL &= ",tb3.J0018 as tb3_J0018"
        strSQL &= ",tb3.J0019 as tb3_J0019"
        strSQL &= ",tb3.J0017 as tb3_J0017"
        strSQL &= ",tb3.J0025 as tb3_J0025"
        strSQL &= ",tb3.J0024 as tb3_J0024"
        strSQL &= ",tb3.J0028 as tb3_J0028"
        strSQL &= ",tb3.J0038 as tb3_J0038"
        strSQL &= ",tb3.J0048 as tb3_J0048"
        strSQL &= ",tb3.J0049 as tb3_J0049"
        strSQL &= ",tb3.J0047 as tb3_J0047"
        strSQL &= ",tb3.J0058 as tb3_J0058"
        strSQL &= ",tb3.J0059 as tb3_J0059"
        strSQL &= ",tb3.J0057 as tb3_J0057"
        strSQL &= ",tb3.J0039 as tb3_J0039"
        strSQL &= ",tb3.J0037 as tb3_J0037"
        strSQL &= " from JB06011 as tb1"
        ' Both source tables are joined on year and prefecture code; the HCD pairing between them
        ' is set in the WHERE clause below.
        strSQL &= " inner join JISY081 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD"
        strSQL &= " inner join JISY091 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD"
        ' The year is concatenated into the SQL text as a quoted string, while the prefecture code
        ' goes in unquoted as a number.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL &= " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & ""
        ' HCD 888 selects the summary row in JB06011 that receives all the additions.
        strSQL &= " and  tb1.HCD = 888"
        strSQL &= " and  tb1.NENDO = tb2.NENDO "
        strSQL &= " and  tb1.TCD = tb2.TCD "
        strSQL &= " and  tb1.NENDO = tb3.NENDO "
        strSQL &= " and  tb1.TCD = tb3.TCD "
        ' The range stops at 887, so no source row with HCD 888 is ever added into the HCD 888
        ' target row.
        strSQL &= " and  tb2.HCD between 300 and 887 "
        ' Pairs tb2 and tb3 by HCD, giving one result row per HCD instead of every tb2 × tb3
        ' combination.
        strSQL &= " and  tb2.HCD = tb3.HCD "
        strSQL &= " and "
        ' Correlated subquery: only HCDs whose 報告マスタ entry for this prefecture has J_ADD equal to
        ' 1 are summed in.
        strSQL &= "  (select J_ADD from 報告マスタ where " & _
            " TCD = tb2.TCD " & _
            " and " & _
            " HCD = tb2.HCD) "
        strSQL &= " = 1"
        Try
            myReader = db.ExecuteSql2(strSQL)

            ' With no qualifying rows nothing is updated, and the method still returns True.
            If myReader.HasRows() = True Then

                Do While (myReader.Read())
                    strSQL = "select "
                    strSQL &= " tb1.NENDO as tb1_NENDO"
                    strSQL &= ",tb1.TCD as tb1_TCD"
                    strSQL &= ",tb1.HCD as tb1_HCD"
                    strSQL &= ",tb1.DIV as tb1_DIV"
                    strSQL &= ",tb1.CHKKEY as tb1_CHKKEY"
                    strSQL &= ",tb1.JB0011 as tb1_JB0011"
                    strSQL &= ",tb1.JB0012 as tb1_JB0012"
                    strSQL &= ",tb1.JB0013 as tb1_JB0013"
                    strSQL &= ",tb1.JB0021 as tb1_JB0021"
                    strSQL &= ",tb1.JB0022 as tb1_JB0022"
                    strSQL &= ",tb1.JB0023 as tb1_JB0023"
                    strSQL &= ",tb1.JB0024 as tb1_JB0024"
                    strSQL &= ",tb1.JB0025 as tb1_JB0025"
                    strSQL &= ",tb1.JB0026 as tb1_JB0026"
                    strSQL &= ",tb1.JB0028 as tb1_JB0028"
                    strSQL &= ",tb1.JB0031 as tb1_JB0031"
                    strSQL &= ",tb1.JB0032 as tb1_JB0032"
                    strSQL &= ",tb1.JB0033 as tb1_JB0033"
                    strSQL &= ",tb1.JB0034 as tb1_JB0034"
                    strSQL &= ",tb1.JB0035 as tb1_JB0035"
                    strSQL &= ",tb1.JB0036 as tb1_JB0036"
                    strSQL &= ",tb1.JB0038 as tb1_JB0038"
                    strSQL &= ",tb1.JB0043 as tb1_JB0043"
                    strSQL &= ",tb1.JB0044 as tb1_JB0044"
                    strSQL &= ",tb1.JB0045 as tb1_JB0045"
                    strSQL &= ",tb1.JB0046 as tb1_JB0046"
                    strSQL &= ",tb1.JB0047 as tb1_JB0047"
                    strSQL &= ",tb1.JB0048 as tb1_JB0048"
                    strSQL &= ",tb1.JB0051 as tb1_JB0051"
                    strSQL &= ",tb1.JB0052 as tb1_JB0052"
                    strSQL &= ",tb1.JB0053 as tb1_JB0053"
                    strSQL &= ",tb1.JB0054 as tb1_JB0054"
                    strSQL &= ",tb1.JB0055 as tb1_JB0055"
                    strSQL &= ",tb1.JB0056 as tb1_JB0056"
                    strSQL &= ",tb1.JB0057 as tb1_JB0057"
                    strSQL &= ",tb1.JB0058 as tb1_JB0058"
                    strSQL &= ",tb1.JB0061 as tb1_JB0061"
                    strSQL &= ",tb1.JB0062 as tb1_JB0062"
                    strSQL &= ",tb1.JB0063 as tb1_JB0063"
                    strSQL &= ",tb1.JB0064 as tb1_JB0064"
                    strSQL &= ",tb1.JB0065 as tb1_JB0065"
                    strSQL &= ",tb1.JB0066 as tb1_JB0066"
                    strSQL &= ",tb1.JB0067 as tb1_JB0067"
                    strSQL &= ",tb1.JB0068 as tb1_JB0068"
                    strSQL &= ",tb1.JB0071 as tb1_JB0071"
                    strSQL &= ",tb1.JB0072 as tb1_JB0072"
                    strSQL &= ",tb1.JB0073 as tb1_JB0073"
                    strSQL &= ",tb1.JB0081 as tb1_JB0081"
                    strSQL &= ",tb1.JB0082 as tb1_JB0082"
                    strSQL &= ",tb1.JB0083 as tb1_JB0083"
                    strSQL &= ",tb1.JB0091 as tb1_JB0091"
                    strSQL &= ",tb1.JB0092 as tb1_JB0092"
                    strSQL &= ",tb1.JB0093 as tb1_JB0093"
                    strSQL &= " from JB06011 as tb1"
                    ' The target row is reread by PKSEQ on every pass rather than reused from the
                    ' outer query, so its base values include the previous pass's additions.
                    ' Example: JB0011 starts at 100, HCD 301 adds 25 making 125, and HCD 302 then
                    ' starts from 125.
                    strSQL += " where PKSEQ = " & myReader.Item("tb1_PKSEQ") & ";"

                    '次の読込
                    myReader2 = db.ExecuteSql2(strSQL)
                    ' Positions the inner reader on the target row; its Item values below are the
                    ' currently stored values.
                    myReader2.Read()

                    '算定
                    Dim 合計数 As Decimal = myReader.Item("tb2_J0021") + myReader.Item("tb3_J0021")
                    ' The J0018, J0019 and J0017 figures feed JB0011–JB0013 here and JB0021–JB0023
                    ' below. On a given pass only one of each pair changes, chosen by 合計数.
                    Dim 事業費及び増嵩額_一般_改良数 As Decimal = IIf(合計数 = 0, myReader2.Item("tb1_JB0011") + myReader.Item("tb2_J0018") + myReader.Item("tb3_J0018"), myReader2.Item("tb1_JB0011"))
                    Dim 事業費及び増嵩額_一般_防災数 As Decimal = IIf(合計数 = 0, myReader2.Item("tb1_JB0012") + myReader.Item("tb2_J0019") + myReader.Item("tb3_J0019"), myReader2.Item("tb1_JB0012"))
                    Dim 事業費及び増嵩額_一般_災害数 As Decimal = IIf(合計数 = 0, myReader2.Item("tb1_JB0013") + myReader.Item("tb2_J0017") + myReader.Item("tb3_J0017"), myReader2.Item("tb1_JB0013"))

                    Dim 事業費及び増嵩額_農林数 As Decimal = IIf(合計数 <> 0, myReader2.Item("tb1_JB0021") + myReader.Item("tb2_J0018") + myReader.Item("tb3_J0018"), myReader2.Item("tb1_JB0021"))
                    Dim 事業費及び増嵩額_農林事業数 As Decimal = IIf(合計数 <> 0, myReader2.Item("tb1_JB0022") + myReader.Item("tb2_J0019") + myReader.Item("tb3_J0019"), myReader2.Item("tb1_JB0022"))
                    Dim 事業費及び増嵩額_災単_改良数 As Decimal = IIf(合計数 <> 0, myReader2.Item("tb1_JB0023") + myReader.Item("tb2_J0017") + myReader.Item("tb3_J0017"), myReader2.Item("tb1_JB0023"))
                    ' Adds J0021 minus J0025 from each table. Example: tb2 J0021 50 and J0025 10,
                    ' with tb3 J0021 30 and J0025 30, gives JB0024 + 40 + 0.
                    Dim 歳出合計額_高等学校分_合計 As Decimal = IIf(合計数 <> 0, myReader2.Item("tb1_JB0024") + (myReader.Item("tb2_J0021") - myReader.Item("tb2_J0025")) + (myReader.Item("tb3_J0021") - myReader.Item("tb3_J0025")), myReader2.Item("tb1_JB0024"))

                    Dim 歳出合計額_高等学校分_公営企業費 As Decimal = IIf(合計数 <> 0, myReader2.Item("tb1_JB0025") + myReader.Item("tb2_J0024") + myReader.Item("tb3_J0024"), myReader2.Item("tb1_JB0025"))
                    Dim 歳出合計額_高等学校分_その他公債費 As Decimal = IIf(合計数 <> 0, myReader2.Item("tb1_JB0026") + myReader.Item("tb2_J0028") + myReader.Item("tb3_J0028"), myReader2.Item("tb1_JB0026"))

                    Dim 歳出合計額_寄付金及び基金繰入 As Decimal = IIf(合計数 <> 0, myReader2.Item("tb1_JB0028") + myReader.Item("tb2_J0038") + myReader.Item("tb3_J0038"), myReader2.Item("tb1_JB0028"))

                    ' Same pattern for the J0048/J0049/J0047 and J0058/J0059/J0057 figures.
                    ' JB0043–JB0048 grow when 合計数 is 0, while JB0053–JB0058 below take the same
                    ' figures when it is not.
                    Dim 事業費及び増嵩額の財源内訳_国庫補助金_普通_改良数 As Decimal = IIf(合計数 = 0, myReader2.Item("tb1_JB0043") + myReader.Item("tb2_J0048") + myReader.Item("tb3_J0048"), myReader2.Item("tb1_JB0043"))
                    Dim 事業費及び増嵩額の財源内訳_国庫補助金_普通_防災数 As Decimal = IIf(合計数 = 0, myReader2.Item("tb1_JB0044") + myReader.Item("tb2_J0049") + myReader.Item("tb3_J0049"), myReader2.Item("tb1_JB0044"))
                    Dim 事業費及び増嵩額の財源内訳_国庫補助金_普通_災害数 As Decimal = IIf(合計数 = 0, myReader2.Item("tb1_JB0045") + myReader.Item("tb2_J0047") + myReader.Item("tb3_J0047"), myReader2.Item("tb1_JB0045"))

                    Dim 事業費及び増嵩額の財源内訳_国庫補助金_特定_改良数 As Decimal = IIf(合計数 = 0, myReader2.Item("tb1_JB0046") + myReader.Item("tb2_J0058") + myReader.Item("tb3_J0058"), myReader2.Item("tb1_JB0046"))
                    Dim 事業費及び増嵩額の財源内訳_国庫補助金_特定_防災数 As Decimal = IIf(合計数 = 0, myReader2.Item("tb1_JB0047") + myReader.Item("tb2_J0059") + myReader.Item("tb3_J0059"), myReader2.Item("tb1_JB0047"))
                    Dim 事業費及び増嵩額の財源内訳_国庫補助金_特定_災害数 As Decimal = IIf(合計数 = 0, myReader2.Item("tb1_JB0048") + myReader.Item("tb2_J0057") + myReader.Item("tb3_J0057"), myReader2.Item("tb1_JB0048"))

                    ' JB0051 and JB0052 take J0039 and J0037 and change only when 合計数 is nonzero;
                    ' with 合計数 0 they keep their stored values.
                    Dim 事業費及び増嵩額の財源内訳_都道府県支出金_改良数 As Decimal = IIf(合計数 <> 0, myReader2.Item("tb1_JB0051") + myReader.Item("tb2_J0039") + myReader.Item("tb3_J0039"), myReader2.Item("tb1_JB0051"))
                    Dim 事業費及び増嵩額の財源内訳_都道府県支出金_防災数 As Decimal = IIf(合計数 <> 0, myReader2.Item("tb1_JB0052") + myReader.Item("tb2_J0037") + myReader.Item("tb3_J0037"), myReader2.Item("tb1_JB0052"))
                    Dim 事業費及び増嵩額の財源内訳_国庫補助金_普通_改良合計数 As Decimal = IIf(合計数 <> 0, myReader2.Item("tb1_JB0053") + myReader.Item("tb2_J0048") + myReader.Item("tb3_J0048"), myReader2.Item("tb1_JB0053"))
                    Dim 事業費及び増嵩額の財源内訳_国庫補助金_普通_防災合計数 As Decimal = IIf(合計数 <> 0, myReader2.Item("tb1_JB0054") + myReader.Item("tb2_J0049") + myReader.Item("tb3_J0049"), myReader2.Item("tb1_JB0054"))
                    Dim 事業費及び増嵩額の財源内訳_国庫補助金_普通_災害合計数 As Decimal = IIf(合計数 <> 0, myReader2.Item("tb1_JB0055") + myReader.Item("tb2_J0047") + myReader.Item("tb3_J0047"), myReader2.Item("tb1_JB0055"))

                    Dim 事業費及び増嵩額の財源内訳_国庫補助金_特定_改良数合計 As Decimal = IIf(合計数 <> 0, myReader2.Item("tb1_JB0056") + myReader.Item("tb2_J0058") + myReader.Item("tb3_J0058"), myReader2.Item("tb1_JB0056"))
                    Dim 事業費及び増嵩額の財源内訳_国庫補助金_特定_防災数合計 As Decimal = IIf(合計数 <> 0, myReader2.Item("tb1_JB0057") + myReader.Item("tb2_J0059") + myReader.Item("tb3_J0059"), myReader2.Item("tb1_JB0057"))
                    Dim 事業費及び増嵩額の財源内訳_国庫補助金_特定_災害数合計 As Decimal = IIf(合計数 <> 0, myReader2.Item("tb1_JB0058") + myReader.Item("tb2_J0057") + myReader.Item("tb3_J0057"), myReader2.Item("tb1_JB0058"))

                    ' These three locals are sums of the already updated values and are used only
                    ' for JB0091–JB0093 at the end.
                    Dim 事業費及び増嵩額の財源内訳_国庫補助金計合計 As Decimal = 事業費及び増嵩額_一般_改良数 + 事業費及び増嵩額の財源内訳_国庫補助金_普通_改良数 + 事業費及び増嵩額の財源内訳_国庫補助金_特定_改良数
                    Dim 事業費及び増嵩額の財源内訳_国庫補助金計合計_防災 As Decimal = 事業費及び増嵩額_一般_防災数 + 事業費及び増嵩額の財源内訳_国庫補助金_普通_防災数 + 事業費及び増嵩額の財源内訳_国庫補助金_特定_防災数
                    Dim 事業費及び増嵩額の財源内訳_国庫補助金計合計_災害 As Decimal = 事業費及び増嵩額_一般_災害数 + 事業費及び増嵩額の財源内訳_国庫補助金_普通_災害数 + 事業費及び増嵩額の財源内訳_国庫補助金_特定_災害数

                    ' Per-column totals. The first is JB0021 + JB0026 + JB0028 + JB0053 + JB0056.
                    ' The 防災 one is JB0022 + JB0051 + JB0054 + JB0057. The 災害 one is JB0023 +
                    ' JB0052 + JB0055 + JB0058. All use this pass's new values.
                    Dim 事業費及び増嵩額の財源内訳_都道府県運営合計 As Decimal = 事業費及び増嵩額_農林数 + 歳出合計額_高等学校分_その他公債費 + 歳出合計額_寄付金及び基金繰入 + 事業費及び増嵩額の財源内訳_国庫補助金_普通_改良合計数 + 事業費及び増嵩額の財源内訳_国庫補助金_特定_改良数合計
                    Dim 事業費及び増嵩額の財源内訳_都道府県運営合計_防災 As Decimal = 事業費及び増嵩額_農林事業数 + 事業費及び増嵩額の財源内訳_都道府県支出金_改良数 + 事業費及び増嵩額の財源内訳_国庫補助金_普通_防災合計数 + 事業費及び増嵩額の財源内訳_国庫補助金_特定_防災数合計
                    Dim 事業費及び増嵩額の財源内訳_都道府県運営合計_災害 As Decimal = 事業費及び増嵩額_災単_改良数 + 事業費及び増嵩額の財源内訳_都道府県支出金_防災数 + 事業費及び増嵩額の財源内訳_国庫補助金_普通_災害合計数 + 事業費及び増嵩額の財源内訳_国庫補助金_特定_災害数合計

                    '更新
                    Dim strSQL3 As String = "UPDATE JB06011 SET "
                    ' The SET list recomputes the same expressions as the locals above, so each
                    ' written column equals its matching local. A formula change has to be made in
                    ' both places to keep them in step.
                    strSQL3 += " JB0011 =  " & IIf(合計数 = 0, myReader2.Item("tb1_JB0011") + myReader.Item("tb2_J0018") + myReader.Item("tb3_J0018"), myReader2.Item("tb1_JB0011"))
                    strSQL3 += ",JB0012 =  " & IIf(合計数 = 0, myReader2.Item("tb1_JB0012") + myReader.Item("tb2_J0019") + myReader.Item("tb3_J0019"), myReader2.Item("tb1_JB0012"))
                    strSQL3 += ",JB0013 =  " & IIf(合計数 = 0, myReader2.Item("tb1_JB0013") + myReader.Item("tb2_J0017") + myReader.Item("tb3_J0017"), myReader2.Item("tb1_JB0013"))
                    ' Nonzero-branch group: these columns grow only when 合計数 is not 0.
                    strSQL3 += ",JB0021 =  " & IIf(合計数 <> 0, myReader2.Item("tb1_JB0021") + myReader.Item("tb2_J0018") + myReader.Item("tb3_J0018"), myReader2.Item("tb1_JB0021"))
                    strSQL3 += ",JB0022 =  " & IIf(合計数 <> 0, myReader2.Item("tb1_JB0022") + myReader.Item("tb2_J0019") + myReader.Item("tb3_J0019"), myReader2.Item("tb1_JB0022"))
                    strSQL3 += ",JB0023 =  " & IIf(合計数 <> 0, myReader2.Item("tb1_JB0023") + myReader.Item("tb2_J0017") + myReader.Item("tb3_J0017"), myReader2.Item("tb1_JB0023"))
                    strSQL3 += ",JB0024 =  " & IIf(合計数 <> 0, myReader2.Item("tb1_JB0024") + (myReader.Item("tb2_J0021") - myReader.Item("tb2_J0025")) + (myReader.Item("tb3_J0021") - myReader.Item("tb3_J0025")), myReader2.Item("tb1_JB0024"))
                    strSQL3 += ",JB0025 =  " & IIf(合計数 <> 0, myReader2.Item("tb1_JB0025") + myReader.Item("tb2_J0024") + myReader.Item("tb3_J0024"), myReader2.Item("tb1_JB0025"))
                    strSQL3 += ",JB0026 =  " & IIf(合計数 <> 0, myReader2.Item("tb1_JB0026") + myReader.Item("tb2_J0028") + myReader.Item("tb3_J0028"), myReader2.Item("tb1_JB0026"))
                    strSQL3 += ",JB0028 =  " & IIf(合計数 <> 0, myReader2.Item("tb1_JB0028") + myReader.Item("tb2_J0038") + myReader.Item("tb3_J0038"), myReader2.Item("tb1_JB0028"))
                    ' JB0031–JB0033 add the two members of each pair, so whichever member grew
                    ' this pass, the sum grows by the same figure. Example: JB0011 going from 100
                    ' to 125, with JB0021 staying at 40, gives JB0031 = 165.
                    strSQL3 &= ",JB0031 =  " & (事業費及び増嵩額_一般_改良数 + 事業費及び増嵩額_農林数)
                    strSQL3 &= ",JB0032 =  " & (事業費及び増嵩額_一般_防災数 + 事業費及び増嵩額_農林事業数)
                    strSQL3 &= ",JB0033 =  " & (事業費及び増嵩額_一般_災害数 + 事業費及び増嵩額_災単_改良数)
                    ' JB0034–JB0036 and JB0038 copy the new JB0024–JB0026 and JB0028 values.
                    strSQL3 &= ",JB0034 =  " & (歳出合計額_高等学校分_合計)
                    strSQL3 &= ",JB0035 =  " & (歳出合計額_高等学校分_公営企業費)
                    strSQL3 &= ",JB0036 =  " & (歳出合計額_高等学校分_その他公債費)
                    strSQL3 &= ",JB0038 =  " & (歳出合計額_寄付金及び基金繰入)
                    ' Zero-branch group: these columns grow only when 合計数 is 0.
                    strSQL3 += ",JB0043 =  " & IIf(合計数 = 0, myReader2.Item("tb1_JB0043") + myReader.Item("tb2_J0048") + myReader.Item("tb3_J0048"), myReader2.Item("tb1_JB0043"))
                    strSQL3 += ",JB0044 =  " & IIf(合計数 = 0, myReader2.Item("tb1_JB0044") + myReader.Item("tb2_J0049") + myReader.Item("tb3_J0049"), myReader2.Item("tb1_JB0044"))
                    strSQL3 += ",JB0045 =  " & IIf(合計数 = 0, myReader2.Item("tb1_JB0045") + myReader.Item("tb2_J0047") + myReader.Item("tb3_J0047"), myReader2.Item("tb1_JB0045"))
                    strSQL3 += ",JB0046 =  " & IIf(合計数 = 0, myReader2.Item("tb1_JB0046") + myReader.Item("tb2_J0058") + myReader.Item("tb3_J0058"), myReader2.Item("tb1_JB0046"))
                    strSQL3 += ",JB0047 =  " & IIf(合計数 = 0, myReader2.Item("tb1_JB0047") + myReader.Item("tb2_J0059") + myReader.Item("tb3_J0059"), myReader2.Item("tb1_JB0047"))
                    strSQL3 += ",JB0048 =  " & IIf(合計数 = 0, myReader2.Item("tb1_JB0048") + myReader.Item("tb2_J0057") + myReader.Item("tb3_J0057"), myReader2.Item("tb1_JB0048"))
                    strSQL3 += ",JB0051 =  " & IIf(合計数 <> 0, myReader2.Item("tb1_JB0051") + myReader.Item("tb2_J0039") + myReader.Item("tb3_J0039"), myReader2.Item("tb1_JB0051"))
                    strSQL3 += ",JB0052 =  " & IIf(合計数 <> 0, myReader2.Item("tb1_JB0052") + myReader.Item("tb2_J0037") + myReader.Item("tb3_J0037"), myReader2.Item("tb1_JB0052"))
                    strSQL3 += ",JB0053 =  " & IIf(合計数 <> 0, myReader2.Item("tb1_JB0053") + myReader.Item("tb2_J0048") + myReader.Item("tb3_J0048"), myReader2.Item("tb1_JB0053"))
                    strSQL3 += ",JB0054 =  " & IIf(合計数 <> 0, myReader2.Item("tb1_JB0054") + myReader.Item("tb2_J0049") + myReader.Item("tb3_J0049"), myReader2.Item("tb1_JB0054"))
                    strSQL3 += ",JB0055 =  " & IIf(合計数 <> 0, myReader2.Item("tb1_JB0055") + myReader.Item("tb2_J0047") + myReader.Item("tb3_J0047"), myReader2.Item("tb1_JB0055"))
                    strSQL3 += ",JB0056 =  " & IIf(合計数 <> 0, myReader2.Item("tb1_JB0056") + myReader.Item("tb2_J0058") + myReader.Item("tb3_J0058"), myReader2.Item("tb1_JB0056"))
                    strSQL3 += ",JB0057 =  " & IIf(合計数 <> 0, myReader2.Item("tb1_JB0057") + myReader.Item("tb2_J0059") + myReader.Item("tb3_J0059"), myReader2.Item("tb1_JB0057"))
                    strSQL3 += ",JB0058 =  " & IIf(合計数 <> 0, myReader2.Item("tb1_JB0058") + myReader.Item("tb2_J0057") + myReader.Item("tb3_J0057"), myReader2.Item("tb1_JB0058"))

                    ' JB0061 and JB0062 copy the new JB0051 and JB0052 values.
                    strSQL3 &= ",JB0061 =  " & (事業費及び増嵩額の財源内訳_都道府県支出金_改良数)
                    strSQL3 &= ",JB0062 =  " & (事業費及び増嵩額の財源内訳_都道府県支出金_防災数)
                    ' JB0063–JB0068 each add a zero-branch column to its nonzero-branch partner,
                    ' from JB0043 + JB0053 through JB0048 + JB0058.
                    strSQL3 &= ",JB0063 =  " & (事業費及び増嵩額の財源内訳_国庫補助金_普通_改良数 + 事業費及び増嵩額の財源内訳_国庫補助金_普通_改良合計数)
                    strSQL3 &= ",JB0064 =  " & (事業費及び増嵩額の財源内訳_国庫補助金_普通_防災数 + 事業費及び増嵩額の財源内訳_国庫補助金_普通_防災合計数)
                    strSQL3 &= ",JB0065 =  " & (事業費及び増嵩額の財源内訳_国庫補助金_普通_災害数 + 事業費及び増嵩額の財源内訳_国庫補助金_普通_災害合計数)
                    strSQL3 &= ",JB0066 =  " & (事業費及び増嵩額の財源内訳_国庫補助金_特定_改良数 + 事業費及び増嵩額の財源内訳_国庫補助金_特定_改良数合計)
                    strSQL3 &= ",JB0067 =  " & (事業費及び増嵩額の財源内訳_国庫補助金_特定_防災数 + 事業費及び増嵩額の財源内訳_国庫補助金_特定_防災数合計)
                    strSQL3 &= ",JB0068 =  " & (事業費及び増嵩額の財源内訳_国庫補助金_特定_災害数 + 事業費及び増嵩額の財源内訳_国庫補助金_特定_災害数合計)
                    ' JB0071–JB0073 equal the three 国庫補助金計合計 locals: JB0011 + JB0043 + JB0046,
                    ' JB0012 + JB0044 + JB0047, and JB0013 + JB0045 + JB0048.
                    strSQL3 &= ",JB0071 =  " & (事業費及び増嵩額_一般_改良数 + 事業費及び増嵩額の財源内訳_国庫補助金_普通_改良数 + 事業費及び増嵩額の財源内訳_国庫補助金_特定_改良数)
                    strSQL3 &= ",JB0072 =  " & (事業費及び増嵩額_一般_防災数 + 事業費及び増嵩額の財源内訳_国庫補助金_普通_防災数 + 事業費及び増嵩額の財源内訳_国庫補助金_特定_防災数)
                    strSQL3 &= ",JB0073 =  " & (事業費及び増嵩額_一般_災害数 + 事業費及び増嵩額の財源内訳_国庫補助金_普通_災害数 + 事業費及び増嵩額の財源内訳_国庫補助金_特定_災害数)
                    ' JB0081–JB0083 equal the three 都道府県運営合計 locals built above.
                    strSQL3 &= ",JB0081 =  " & (事業費及び増嵩額_農林数 + 歳出合計額_高等学校分_その他公債費 + 歳出合計額_寄付金及び基金繰入 + 事業費及び増嵩額の財源内訳_国庫補助金_普通_改良合計数 + 事業費及び増嵩額の財源内訳_国庫補助金_特定_改良数合計)
                    strSQL3 &= ",JB0082 =  " & (事業費及び増嵩額_農林事業数 + 事業費及び増嵩額の財源内訳_都道府県支出金_改良数 + 事業費及び増嵩額の財源内訳_国庫補助金_普通_防災合計数 + 事業費及び増嵩額の財源内訳_国庫補助金_特定_防災数合計)
                    strSQL3 &= ",JB0083 =  " & (事業費及び増嵩額_災単_改良数 + 事業費及び増嵩額の財源内訳_都道府県支出金_防災数 + 事業費及び増嵩額の財源内訳_国庫補助金_普通_災害合計数 + 事業費及び増嵩額の財源内訳_国庫補助金_特定_災害数合計)

                    ' JB0091–JB0093 are the grand totals, in effect JB0071 + JB0081, JB0072 +
                    ' JB0082 and JB0073 + JB0083.
                    strSQL3 &= ",JB0091 =  " & (事業費及び増嵩額の財源内訳_国庫補助金計合計 + 事業費及び増嵩額の財源内訳_都道府県運営合計)
                    strSQL3 &= ",JB0092 =  " & (事業費及び増嵩額の財源内訳_国庫補助金計合計_防災 + 事業費及び増嵩額の財源内訳_都道府県運営合計_防災)
                    strSQL3 &= ",JB0093 =  " & (事業費及び増嵩額の財源内訳_国庫補助金計合計_災害 + 事業費及び増嵩額の財源内訳_都道府県運営合計_災害)

                    ' The WHERE uses the outer row's PKSEQ, so each pass writes back the same row
                    ' it just read.
                    strSQL3 += " where PKSEQ = " & myReader.Item("tb1_PKSEQ") & ";"

                    ' The write has to complete before the next pass rereads the row; otherwise
                    ' the next addition would start from the older values.
                    db.ExecuteSql(strSQL3)
                    ' Closing the inner reader here lets the next pass open a new one. The Finally
                    ' block covers the case where an error stops the loop first.
                    myReader2.Dispose()

                Loop
            End If

            blnRetValue = True
        Catch ex As Exception
            ' Any failure is rethrown with the method name prefixed and the original kept as
            ' InnerException. Updates executed in earlier passes are not undone here.
            Throw New Exception("JB61集6 " & ex.Message, ex)
        Finally
            ' Both readers are closed whether the loop finished or failed.
            If myReader2 IsNot Nothing Then myReader2.Dispose()
            If myReader IsNot Nothing Then myReader.Dispose()
        End Try
        Return blnRetValue
    End Function

#End Region

End Class
