' Resets stored values for one TCD and one month. A single query selects the GETUF0 rows that have
' partner rows in both GETUF02 and GETUF03 with the same TCD, HCD and TUKI. For each joined row,
' three separate UPDATE statements run, one per table, and each is keyed on that table's PKSEQ as
' read from the reader. The updates set the listed numeric columns to 0 and the message columns to
' empty text. Selection reads the shared values gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, so these
' must be set before the call, and gikbn1 chooses between one HCD and every HCD flagged in 保険者マスタ.
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Web
Imports ZALVANEX.ClsCommon

Partial Public Class ClsKousing
#Region "GF0更13～18･23従前後追加項目34(国保算定用)"
    ''' <summary>
    ''' Returns True once every joined row has been reset, and also when nothing matches. It never
    ''' returns False, because any failure is rethrown. gikbn1 = 0 limits the work to the HCD in
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. gikbn1 = 1 takes every HCD whose 保険者マスタ row has SEL = 1. Any other value
    ''' matches no rows, so nothing changes.
    ''' </summary>
    Public Function GF0更42(ByVal gikbn1 As Integer) As Boolean

        'データリーダー
        Dim dr As OdbcDataReader = Nothing

        'Sql文
        Dim sSql As String 'Sql Command
        ' sSqlW holds the WHERE clause and is appended to sSql after the column list and joins.
        ' sQuery is rebuilt from scratch for each UPDATE.
        Dim sSqlW As String 'Sql Command
        Dim sQuery As String 'Sql Command

        ' This is only a starting value, because the try block either sets True or the catch
        ' throws.
        GF0更42 = False

        ' The select list starts with the three PKSEQ keys, one per table, because they are the
        ' only values each UPDATE filters on. Every alias carries a tb1_, tb2_ or tb3_ prefix, so
        ' same-named columns from different tables can be read by name without clashing.
        sSql = "select "

        '保険者契約Ｆ
        sSql &= " tb1.PKSEQ as tb1_PKSEQ"

        '老人保健
        sSql &= ",tb2.PKSEQ as tb2_PKSEQ"

        '福祉医療
        sSql &= ",tb3.PKSEQ as tb3_PKSEQ"

        '保険者契約Ｆ
        sSql &= ",tb1.NENDO as tb1_NENDO"
        sSql &= ",tb1.TUKI as tb1_TUKI"
        sSql &= ",tb1.TCD as tb1_TCD"
        sSql &= ",tb1.HCD as tb1_HCD"
        sSql &= ",tb1.DIV as tb1_DIV"
        sSql &= ",tb1.CHKKEY as tb1_CHKKEY"

        ' The GETUF0 columns selected from here through MSG203 are the same set the first UPDATE
        ' resets, in the same groupings.
        sSql &= ",tb1.G0F37801 as tb1_G0F37801"
        sSql &= ",tb1.G0F37802 as tb1_G0F37802"
        sSql &= ",tb1.G0F37803 as tb1_G0F37803"

        sSql &= ",tb1.G0F38101 as tb1_G0F38101"
        sSql &= ",tb1.G0F38102 as tb1_G0F38102"
        sSql &= ",tb1.G0F38103 as tb1_G0F38103"

        sSql &= ",tb1.G0F38401 as tb1_G0F38401"
        sSql &= ",tb1.G0F38402 as tb1_G0F38402"
        sSql &= ",tb1.G0F38403 as tb1_G0F38403"

        sSql &= ",tb1.G0F387 as tb1_G0F387"
        sSql &= ",tb1.G0F388 as tb1_G0F388"

        sSql &= ",tb1.G0F049 as tb1_G0F049"
        sSql &= ",tb1.G0F050 as tb1_G0F050"
        sSql &= ",tb1.G0F051 as tb1_G0F051"
        sSql &= ",tb1.G0F052 as tb1_G0F052"
        sSql &= ",tb1.G0F053 as tb1_G0F053"
        sSql &= ",tb1.G0F389 as tb1_G0F389"
        sSql &= ",tb1.G0F390 as tb1_G0F390"

        sSql &= ",tb1.G0F054 as tb1_G0F054"
        sSql &= ",tb1.G0F055 as tb1_G0F055"
        sSql &= ",tb1.G0F056 as tb1_G0F056"
        sSql &= ",tb1.G0F057 as tb1_G0F057"
        sSql &= ",tb1.G0F058 as tb1_G0F058"
        sSql &= ",tb1.G0F391 as tb1_G0F391"
        sSql &= ",tb1.G0F392 as tb1_G0F392"

        sSql &= ",tb1.G0F059 as tb1_G0F059"
        sSql &= ",tb1.G0F060 as tb1_G0F060"
        sSql &= ",tb1.G0F061 as tb1_G0F061"
        sSql &= ",tb1.G0F062 as tb1_G0F062"
        sSql &= ",tb1.G0F063 as tb1_G0F063"

        sSql &= ",tb1.G0F39301 as tb1_G0F39301"
        sSql &= ",tb1.G0F39302 as tb1_G0F39302"
        sSql &= ",tb1.G0F39303 as tb1_G0F39303"

        sSql &= ",tb1.G0F189 as tb1_G0F189"
        sSql &= ",tb1.G0F190 as tb1_G0F190"
        sSql &= ",tb1.G0F192 as tb1_G0F192"
        sSql &= ",tb1.G0F193 as tb1_G0F193"
        sSql &= ",tb1.G0F195 as tb1_G0F195"

        sSql &= ",tb1.G0F39601 as tb1_G0F39601"
        sSql &= ",tb1.G0F39602 as tb1_G0F39602"
        sSql &= ",tb1.G0F39603 as tb1_G0F39603"

        sSql &= ",tb1.G0F196 as tb1_G0F196"
        sSql &= ",tb1.G0F197 as tb1_G0F197"
        sSql &= ",tb1.G0F199 as tb1_G0F199"
        sSql &= ",tb1.G0F200 as tb1_G0F200"
        sSql &= ",tb1.G0F202 as tb1_G0F202"

        sSql &= ",tb1.G0F39901 as tb1_G0F39901"
        sSql &= ",tb1.G0F39902 as tb1_G0F39902"
        sSql &= ",tb1.G0F39903 as tb1_G0F39903"

        sSql &= ",tb1.G0F203 as tb1_G0F203"
        sSql &= ",tb1.G0F204 as tb1_G0F204"
        sSql &= ",tb1.G0F206 as tb1_G0F206"
        sSql &= ",tb1.G0F207 as tb1_G0F207"
        sSql &= ",tb1.G0F209 as tb1_G0F209"

        sSql &= ",tb1.G0F183 as tb1_G0F183"
        sSql &= ",tb1.G0F184 as tb1_G0F184"
        sSql &= ",tb1.G0F185 as tb1_G0F185"

        sSql &= ",tb1.G0F191 as tb1_G0F191"
        sSql &= ",tb1.G0F198 as tb1_G0F198"
        sSql &= ",tb1.G0F205 as tb1_G0F205"

        sSql &= ",tb1.G0F186 as tb1_G0F186"
        sSql &= ",tb1.G0F187 as tb1_G0F187"
        sSql &= ",tb1.G0F188 as tb1_G0F188"

        sSql &= ",tb1.G0F194 as tb1_G0F194"
        sSql &= ",tb1.G0F201 as tb1_G0F201"
        sSql &= ",tb1.G0F208 as tb1_G0F208"

        sSql &= ",tb1.G0F132 as tb1_G0F132"
        sSql &= ",tb1.G0F133 as tb1_G0F133"
        sSql &= ",tb1.G0F134 as tb1_G0F134"
        sSql &= ",tb1.G0F135 as tb1_G0F135"
        sSql &= ",tb1.G0F136 as tb1_G0F136"

        sSql &= ",tb1.G0F137 as tb1_G0F137"
        sSql &= ",tb1.G0F138 as tb1_G0F138"
        sSql &= ",tb1.G0F139 as tb1_G0F139"
        sSql &= ",tb1.G0F140 as tb1_G0F140"
        sSql &= ",tb1.G0F141 as tb1_G0F141"

        sSql &= ",tb1.G0F142 as tb1_G0F142"
        sSql &= ",tb1.G0F143 as tb1_G0F143"
        sSql &= ",tb1.G0F144 as tb1_G0F144"
        sSql &= ",tb1.G0F145 as tb1_G0F145"
        sSql &= ",tb1.G0F146 as tb1_G0F146"

        sSql &= ",tb1.G0F147 as tb1_G0F147"
        sSql &= ",tb1.G0F148 as tb1_G0F148"
        sSql &= ",tb1.G0F149 as tb1_G0F149"
        sSql &= ",tb1.G0F150 as tb1_G0F150"
        sSql &= ",tb1.G0F151 as tb1_G0F151"

        sSql &= ",tb1.G0F152 as tb1_G0F152"
        sSql &= ",tb1.G0F153 as tb1_G0F153"
        sSql &= ",tb1.G0F154 as tb1_G0F154"
        sSql &= ",tb1.G0F155 as tb1_G0F155"
        sSql &= ",tb1.G0F156 as tb1_G0F156"

        sSql &= ",tb1.G0F157 as tb1_G0F157"
        sSql &= ",tb1.G0F158 as tb1_G0F158"
        sSql &= ",tb1.G0F159 as tb1_G0F159"
        sSql &= ",tb1.G0F160 as tb1_G0F160"
        sSql &= ",tb1.G0F161 as tb1_G0F161"

        sSql &= ",tb1.G0F162 as tb1_G0F162"
        sSql &= ",tb1.G0F163 as tb1_G0F163"
        sSql &= ",tb1.G0F164 as tb1_G0F164"
        sSql &= ",tb1.G0F165 as tb1_G0F165"
        sSql &= ",tb1.G0F166 as tb1_G0F166"

        sSql &= ",tb1.G0F167 as tb1_G0F167"
        sSql &= ",tb1.G0F168 as tb1_G0F168"
        sSql &= ",tb1.G0F169 as tb1_G0F169"
        sSql &= ",tb1.G0F170 as tb1_G0F170"
        sSql &= ",tb1.G0F171 as tb1_G0F171"

        sSql &= ",tb1.MSG201 as tb1_MSG201"
        sSql &= ",tb1.MSG202 as tb1_MSG202"
        sSql &= ",tb1.MSG203 as tb1_MSG203"

        '老人保健
        sSql &= ",tb2.G0F402 as tb2_G0F402"
        ' GETUF02 columns G0F402 to G0F425 mirror the SET list of the second UPDATE.
        sSql &= ",tb2.G0F403 as tb2_G0F403"
        sSql &= ",tb2.G0F404 as tb2_G0F404"
        sSql &= ",tb2.G0F405 as tb2_G0F405"
        sSql &= ",tb2.G0F406 as tb2_G0F406"
        sSql &= ",tb2.G0F407 as tb2_G0F407"
        sSql &= ",tb2.G0F408 as tb2_G0F408"
        sSql &= ",tb2.G0F409 as tb2_G0F409"
        sSql &= ",tb2.G0F410 as tb2_G0F410"

        sSql &= ",tb2.G0F411 as tb2_G0F411"
        sSql &= ",tb2.G0F412 as tb2_G0F412"
        sSql &= ",tb2.G0F413 as tb2_G0F413"
        sSql &= ",tb2.G0F414 as tb2_G0F414"
        sSql &= ",tb2.G0F415 as tb2_G0F415"
        sSql &= ",tb2.G0F416 as tb2_G0F416"
        sSql &= ",tb2.G0F417 as tb2_G0F417"
        sSql &= ",tb2.G0F418 as tb2_G0F418"
        sSql &= ",tb2.G0F419 as tb2_G0F419"
        sSql &= ",tb2.G0F420 as tb2_G0F420"
        sSql &= ",tb2.G0F421 as tb2_G0F421"
        sSql &= ",tb2.G0F422 as tb2_G0F422"
        sSql &= ",tb2.G0F423 as tb2_G0F423"
        sSql &= ",tb2.G0F424 as tb2_G0F424"
        sSql &= ",tb2.G0F425 as tb2_G0F425"

        '福祉医療
        sSql &= ",tb3.G0F426 as tb3_G0F426"
        ' GETUF03 columns G0F426 to G0F449 mirror the SET list of the third UPDATE.
        sSql &= ",tb3.G0F427 as tb3_G0F427"
        sSql &= ",tb3.G0F428 as tb3_G0F428"
        sSql &= ",tb3.G0F429 as tb3_G0F429"
        sSql &= ",tb3.G0F430 as tb3_G0F430"

        sSql &= ",tb3.G0F431 as tb3_G0F431"
        sSql &= ",tb3.G0F432 as tb3_G0F432"
        sSql &= ",tb3.G0F433 as tb3_G0F433"
        sSql &= ",tb3.G0F434 as tb3_G0F434"
        sSql &= ",tb3.G0F435 as tb3_G0F435"

        sSql &= ",tb3.G0F436 as tb3_G0F436"
        sSql &= ",tb3.G0F437 as tb3_G0F437"
        sSql &= ",tb3.G0F438 as tb3_G0F438"
        sSql &= ",tb3.G0F439 as tb3_G0F439"
        sSql &= ",tb3.G0F440 as tb3_G0F440"

        sSql &= ",tb3.G0F441 as tb3_G0F441"
        sSql &= ",tb3.G0F442 as tb3_G0F442"
        sSql &= ",tb3.G0F443 as tb3_G0F443"
        sSql &= ",tb3.G0F444 as tb3_G0F444"
        sSql &= ",tb3.G0F445 as tb3_G0F445"

        sSql &= ",tb3.G0F446 as tb3_G0F446"
        sSql &= ",tb3.G0F447 as tb3_G0F447"
        sSql &= ",tb3.G0F448 as tb3_G0F448"
        sSql &= ",tb3.G0F449 as tb3_G0F449"

        sSql &= " from GETUF0 as tb1"

        '保険者契約Ｆと連結
        sSql &= " inner join GETUF02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.TUKI =  tb2.TUKI"
        ' Because both joins are inner joins, a GETUF0 row is reset only if GETUF02 and GETUF03
        ' each hold a row with the same TCD, HCD and TUKI. A row missing either partner is left
        ' untouched. If a partner table holds several rows for one key, the GETUF0 row comes back
        ' once per combination and is reset again each time, which gives the same result.
        sSql &= " inner join GETUF03 as tb3 on tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD and tb1.TUKI =  tb3.TUKI"

        ' TUKI must equal gﾈﾝｹﾞﾂ exactly, since both bounds of the between are the same value, and
        ' it must also pass the fixed lower limit. Values are pasted into the text, so gﾈﾝｹﾞﾂ must
        ' already be in a form the database accepts inside quotes. With gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 12 and
        ' gikbn1 = 0, the test reads (tb1.HCD = 12 and 0 = 0) or (... and 0 = 1), so only HCD 12
        ' passes. With gikbn1 = 1, the first branch becomes 1 = 0 and the SEL subquery decides.
        ' When 保険者マスタ has no row for the HCD, the subquery yields NULL and the row is skipped.
        sSqlW = "  where tb1.TUKI >= '2008/06/01' and tb1.TUKI between '" & gﾈﾝｹﾞﾂ & "' and '" & gﾈﾝｹﾞﾂ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and ((tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and " & gikbn1.ToString & " = 0) or " & _
               "((select SEL from 保険者マスタ where TCD = tb1.TCD and HCD = tb1.HCD) = 1 and " & gikbn1.ToString & " = 1))" & _
               " and tb1.HCD between 001 and 299;"
        ' The trailing range check on tb1.HCD applies in both modes. An HCD outside 1 to 299 is
        ' therefore never reset, even when it equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.
        sSql = sSql & sSqlW

        ' Errors from the query, from a read, or from any of the updates all land in the catch.
        ' Updates already sent before the failure are not undone by this method.
        Try

            'Sql実行
            dr = db.ExecuteSql2(sSql)

            ' With no matching rows the loop is skipped and the method still reports True.
            If dr.HasRows Then

                ' The loop makes one pass per joined row, and the reader stays open while that
                ' row's three updates run.
                Do While dr.Read


                    ' A fresh statement is built for each row. CInt(0) concatenates as the text 0,
                    ' so every column in the list is written as the literal 0.
                    sQuery = "UPDATE GETUF0 SET "

                    sQuery &= " G0F37801 =  " & CInt(0)
                    sQuery &= ",G0F37802 =  " & CInt(0)
                    sQuery &= ",G0F37803 =  " & CInt(0)

                    sQuery &= ",G0F38101 =  " & CInt(0)
                    sQuery &= ",G0F38102 =  " & CInt(0)
                    sQuery &= ",G0F38103 =  " & CInt(0)

                    sQuery &= ",G0F38401 =  " & CInt(0)
                    sQuery &= ",G0F38402 =  " & CInt(0)
                    sQuery &= ",G0F38403 =  " & CInt(0)

                    sQuery &= ",G0F387 =  " & CInt(0)
                    sQuery &= ",G0F388 =  " & CInt(0)
                    sQuery &= ",G0F049 =  " & CInt(0)
                    sQuery &= ",G0F050 =  " & CInt(0)
                    sQuery &= ",G0F051 =  " & CInt(0)
                    sQuery &= ",G0F052 =  " & CInt(0)
                    sQuery &= ",G0F053 =  " & CInt(0)
                    sQuery &= ",G0F389 =  " & CInt(0)
                    sQuery &= ",G0F390 =  " & CInt(0)
                    sQuery &= ",G0F054 =  " & CInt(0)
                    sQuery &= ",G0F055 =  " & CInt(0)
                    sQuery &= ",G0F056 =  " & CInt(0)
                    sQuery &= ",G0F057 =  " & CInt(0)
                    sQuery &= ",G0F058 =  " & CInt(0)
                    sQuery &= ",G0F391 =  " & CInt(0)
                    sQuery &= ",G0F392 =  " & CInt(0)
                    sQuery &= ",G0F059 =  " & CInt(0)
                    sQuery &= ",G0F060 =  " & CInt(0)
                    sQuery &= ",G0F061 =  " & CInt(0)
                    sQuery &= ",G0F062 =  " & CInt(0)
                    sQuery &= ",G0F063 =  " & CInt(0)

                    sQuery &= ",G0F39301 =  " & CInt(0)
                    sQuery &= ",G0F39302 =  " & CInt(0)
                    sQuery &= ",G0F39303 =  " & CInt(0)

                    sQuery &= ",G0F189 =  " & CInt(0)
                    sQuery &= ",G0F190 =  " & CInt(0)
                    sQuery &= ",G0F192 =  " & CInt(0)
                    sQuery &= ",G0F193 =  " & CInt(0)
                    sQuery &= ",G0F195 =  " & CInt(0)

                    sQuery &= ",G0F39601 =  " & CInt(0)
                    sQuery &= ",G0F39602 =  " & CInt(0)
                    sQuery &= ",G0F39603 =  " & CInt(0)

                    sQuery &= ",G0F196 =  " & CInt(0)
                    sQuery &= ",G0F197 =  " & CInt(0)
                    sQuery &= ",G0F199 =  " & CInt(0)
                    sQuery &= ",G0F200 =  " & CInt(0)
                    sQuery &= ",G0F202 =  " & CInt(0)

                    sQuery &= ",G0F39901 =  " & CInt(0)
                    sQuery &= ",G0F39902 =  " & CInt(0)
                    sQuery &= ",G0F39903 =  " & CInt(0)

                    sQuery &= ",G0F203 =  " & CInt(0)
                    sQuery &= ",G0F204 =  " & CInt(0)
                    sQuery &= ",G0F206 =  " & CInt(0)
                    sQuery &= ",G0F207 =  " & CInt(0)
                    sQuery &= ",G0F209 =  " & CInt(0)

                    sQuery &= ",G0F183 =  " & CInt(0)
                    sQuery &= ",G0F184 =  " & CInt(0)
                    sQuery &= ",G0F185 =  " & CInt(0)

                    sQuery &= ",G0F191 =  " & CInt(0)
                    sQuery &= ",G0F198 =  " & CInt(0)
                    sQuery &= ",G0F205 =  " & CInt(0)

                    sQuery &= ",G0F186 =  " & CInt(0)
                    sQuery &= ",G0F187 =  " & CInt(0)
                    sQuery &= ",G0F188 =  " & CInt(0)

                    sQuery &= ",G0F194 =  " & CInt(0)
                    sQuery &= ",G0F201 =  " & CInt(0)
                    sQuery &= ",G0F208 =  " & CInt(0)

                    sQuery &= ",G0F132 =  " & CInt(0)
                    sQuery &= ",G0F133 =  " & CInt(0)
                    sQuery &= ",G0F134 =  " & CInt(0)
                    sQuery &= ",G0F135 =  " & CInt(0)
                    sQuery &= ",G0F136 =  " & CInt(0)

                    sQuery &= ",G0F137 =  " & CInt(0)
                    sQuery &= ",G0F138 =  " & CInt(0)
                    sQuery &= ",G0F139 =  " & CInt(0)
                    sQuery &= ",G0F140 =  " & CInt(0)
                    sQuery &= ",G0F141 =  " & CInt(0)

                    sQuery &= ",G0F142 =  " & CInt(0)
                    sQuery &= ",G0F143 =  " & CInt(0)
                    sQuery &= ",G0F144 =  " & CInt(0)
                    sQuery &= ",G0F145 =  " & CInt(0)
                    sQuery &= ",G0F146 =  " & CInt(0)

                    sQuery &= ",G0F147 =  " & CInt(0)
                    sQuery &= ",G0F148 =  " & CInt(0)
                    sQuery &= ",G0F149 =  " & CInt(0)
                    sQuery &= ",G0F150 =  " & CInt(0)
                    sQuery &= ",G0F151 =  " & CInt(0)

                    sQuery &= ",G0F152 =  " & CInt(0)
                    sQuery &= ",G0F153 =  " & CInt(0)
                    sQuery &= ",G0F154 =  " & CInt(0)
                    sQuery &= ",G0F155 =  " & CInt(0)
                    sQuery &= ",G0F156 =  " & CInt(0)

                    sQuery &= ",G0F157 =  " & CInt(0)
                    sQuery &= ",G0F158 =  " & CInt(0)
                    sQuery &= ",G0F159 =  " & CInt(0)
                    sQuery &= ",G0F160 =  " & CInt(0)
                    sQuery &= ",G0F161 =  " & CInt(0)

                    sQuery &= ",G0F162 =  " & CInt(0)
                    sQuery &= ",G0F163 =  " & CInt(0)
                    sQuery &= ",G0F164 =  " & CInt(0)
                    sQuery &= ",G0F165 =  " & CInt(0)
                    sQuery &= ",G0F166 =  " & CInt(0)

                    sQuery &= ",G0F167 =  " & CInt(0)
                    sQuery &= ",G0F168 =  " & CInt(0)
                    sQuery &= ",G0F169 =  " & CInt(0)
                    sQuery &= ",G0F170 =  " & CInt(0)
                    sQuery &= ",G0F171 =  " & CInt(0)

                    ' The message columns are cleared with an empty string literal rather than 0.
                    sQuery &= ",MSG201 =  ''"
                    sQuery &= ",MSG202 =  ''"
                    sQuery &= ",MSG203 =  ''"

                    ' PKSEQ is taken from the tb1_ alias, so the statement touches only this one
                    ' GETUF0 row. The value is inserted without quotes, which requires a numeric
                    ' key.
                    sQuery &= " where PKSEQ = " & dr("tb1_PKSEQ") & ";"

                    ' This is the first of three separate statements per row. GETUF0 is cleared
                    ' before its GETUF02 and GETUF03 partners, so a failure in a later statement
                    ' leaves this row already reset.
                    db.ExecuteSql(sQuery)

                    '老人保健
                    sQuery = "UPDATE GETUF02 SET "

                    ' GETUF02 follows the same pattern, keyed by tb2_PKSEQ, so only the joined
                    ' partner row changes.
                    sQuery &= " G0F402 =  " & CInt(0)
                    sQuery &= ",G0F403 =  " & CInt(0)
                    sQuery &= ",G0F404 =  " & CInt(0)
                    sQuery &= ",G0F405 =  " & CInt(0)
                    sQuery &= ",G0F406 =  " & CInt(0)
                    sQuery &= ",G0F407 =  " & CInt(0)
                    sQuery &= ",G0F408 =  " & CInt(0)
                    sQuery &= ",G0F409 =  " & CInt(0)
                    sQuery &= ",G0F410 =  " & CInt(0)

                    sQuery &= ",G0F411 =  " & CInt(0)
                    sQuery &= ",G0F412 =  " & CInt(0)
                    sQuery &= ",G0F413 =  " & CInt(0)
                    sQuery &= ",G0F414 =  " & CInt(0)
                    sQuery &= ",G0F415 =  " & CInt(0)
                    sQuery &= ",G0F416 =  " & CInt(0)
                    sQuery &= ",G0F417 =  " & CInt(0)
                    sQuery &= ",G0F418 =  " & CInt(0)
                    sQuery &= ",G0F419 =  " & CInt(0)
                    sQuery &= ",G0F420 =  " & CInt(0)
                    sQuery &= ",G0F421 =  " & CInt(0)
                    sQuery &= ",G0F422 =  " & CInt(0)
                    sQuery &= ",G0F423 =  " & CInt(0)
                    sQuery &= ",G0F424 =  " & CInt(0)
                    sQuery &= ",G0F425 =  " & CInt(0)

                    ' tb2_PKSEQ is the GETUF02 key from the same reader row, which ties this
                    ' update to the GETUF0 row cleared just before.
                    sQuery &= " where PKSEQ = " & dr("tb2_PKSEQ") & ";"

                    db.ExecuteSql(sQuery)

                    '福祉医療
                    sQuery = "UPDATE GETUF03 SET "

                    ' GETUF03 gets the same treatment, using tb3_PKSEQ for its key.
                    sQuery &= " G0F426 =  " & CInt(0)
                    sQuery &= ",G0F427 =  " & CInt(0)
                    sQuery &= ",G0F428 =  " & CInt(0)
                    sQuery &= ",G0F429 =  " & CInt(0)
                    sQuery &= ",G0F430 =  " & CInt(0)

                    sQuery &= ",G0F431 =  " & CInt(0)
                    sQuery &= ",G0F432 =  " & CInt(0)
                    sQuery &= ",G0F433 =  " & CInt(0)
                    sQuery &= ",G0F434 =  " & CInt(0)
                    sQuery &= ",G0F435 =  " & CInt(0)

                    sQuery &= ",G0F436 =  " & CInt(0)
                    sQuery &= ",G0F437 =  " & CInt(0)
                    sQuery &= ",G0F438 =  " & CInt(0)
                    sQuery &= ",G0F439 =  " & CInt(0)
                    sQuery &= ",G0F440 =  " & CInt(0)

                    sQuery &= ",G0F441 =  " & CInt(0)
                    sQuery &= ",G0F442 =  " & CInt(0)
                    sQuery &= ",G0F443 =  " & CInt(0)
                    sQuery &= ",G0F444 =  " & CInt(0)
                    sQuery &= ",G0F445 =  " & CInt(0)

                    sQuery &= ",G0F446 =  " & CInt(0)
                    sQuery &= ",G0F447 =  " & CInt(0)
                    sQuery &= ",G0F448 =  " & CInt(0)
                    sQuery &= ",G0F449 =  " & CInt(0)

                    sQuery &= " where PKSEQ = " & dr("tb3_PKSEQ") & ";"

                    ' After this statement the reader advances to the next joined row, if there is
                    ' one.
                    db.ExecuteSql(sQuery)

                Loop

            End If

            ' Execution reaches this line only when every read and update finished without an
            ' exception.
            GF0更42 = True

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as
            ' InnerException. Callers can then see which step failed and still have the full
            ' trace.
            Throw New Exception("GF0更42 " & ex.Message, ex)
        Finally
            ' dr stays Nothing if the query call itself threw, so this check skips disposing a
            ' reader that was never created. Otherwise the reader is released after both success
            ' and failure.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

    End Function
#End Region

End Class
