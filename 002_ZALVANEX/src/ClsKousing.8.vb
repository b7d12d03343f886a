' Recomputes total columns across five linked monthly tables for one month (gﾈﾝｹﾞﾂ), one TCD
' (gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) and one or more insurers. One SELECT joins each GETUC0 row to its
' GETUC02–GETUC05 rows by TCD, HCD and TUKI and returns each table's PKSEQ. A reader loop then
' walks the joined rows. For each row it sums groups of seven (in two cases five) source amounts
' into one destination column, sets a block of detail columns to 0, and sends one UPDATE per
' table, keyed by the PKSEQ read from that row. None of the summed source columns is written, so
' running it again over unchanged data writes the same totals.
Option Strict Off
Imports Microsoft.VisualBasic
Imports System
Imports System.Data.Odbc
Partial Public Class ClsKousing

    ''' <summary>
    ''' 国保中央会（更新）４２
    ''' </summary>
    Public Function GC0更42(ByVal gikbn1 As Integer) As Boolean
        ' Declared outside the Try so the Finally block can dispose it. If the query itself
        ' throws, it is still Nothing and the dispose is skipped.
        Dim dr As OdbcDataReader = Nothing
        ' Becomes True only after the whole loop finishes. Every failure leaves through the
        ' rethrow in the Catch, so this method never actually returns False.
        Dim flg As Boolean = False

        ' The text is built by concatenation, and the same variable is reused for each UPDATE once
        ' the reader is open. Each column gets a table-prefixed alias (tb1_ to tb5_) because the
        ' five tables share names such as PKSEQ, and the reader looks values up only by these
        ' aliases.
        Dim SQL As String
        SQL = "select "
        ' These five keys drive the five UPDATE statements. Each table is updated by its own PKSEQ
        ' rather than by TCD, HCD and TUKI.
        SQL &= " tb1.PKSEQ as tb1_PKSEQ"
        SQL &= ",tb2.PKSEQ as tb2_PKSEQ"
        SQL &= ",tb3.PKSEQ as tb3_PKSEQ"
        SQL &= ",tb4.PKSEQ as tb4_PKSEQ"
        SQL &= ",tb5.PKSEQ as tb5_PKSEQ"
        SQL &= ",tb1.NENDO as tb1_NENDO"
        SQL &= ",tb1.TUKI as tb1_TUKI"
        SQL &= ",tb1.TCD as tb1_TCD"
        SQL &= ",tb1.HCD as tb1_HCD"
        SQL &= ",tb1.DIV as tb1_DIV"
        SQL &= ",tb1.CHKKEY as tb1_CHKKEY"
        SQL &= ",tb1.G0C348 as tb1_G0C348"
        SQL &= ",tb1.G0C349 as tb1_G0C349"
        SQL &= ",tb1.G0C350 as tb1_G0C350"
        SQL &= ",tb1.G0C031 as tb1_G0C031"
        SQL &= ",tb1.G0C032 as tb1_G0C032"
        SQL &= ",tb1.G0C151 as tb1_G0C151"
        SQL &= ",tb1.G0C033 as tb1_G0C033"
        SQL &= ",tb1.G0C034 as tb1_G0C034"
        SQL &= ",tb1.G0C035 as tb1_G0C035"
        SQL &= ",tb1.G0C154 as tb1_G0C154"
        SQL &= ",tb1.G0C036 as tb1_G0C036"
        SQL &= ",tb1.G0C351 as tb1_G0C351"
        SQL &= ",tb1.G0C352 as tb1_G0C352"
        SQL &= ",tb1.G0C353 as tb1_G0C353"
        SQL &= ",tb1.G0C037 as tb1_G0C037"
        SQL &= ",tb1.G0C038 as tb1_G0C038"
        SQL &= ",tb1.G0C152 as tb1_G0C152"
        SQL &= ",tb1.G0C039 as tb1_G0C039"
        SQL &= ",tb1.G0C040 as tb1_G0C040"
        SQL &= ",tb1.G0C041 as tb1_G0C041"
        SQL &= ",tb1.G0C155 as tb1_G0C155"
        SQL &= ",tb1.G0C042 as tb1_G0C042"
        SQL &= ",tb1.G0C354 as tb1_G0C354"
        SQL &= ",tb1.G0C355 as tb1_G0C355"
        SQL &= ",tb1.G0C356 as tb1_G0C356"
        SQL &= ",tb1.G0C043 as tb1_G0C043"
        SQL &= ",tb1.G0C044 as tb1_G0C044"
        SQL &= ",tb1.G0C153 as tb1_G0C153"
        SQL &= ",tb1.G0C045 as tb1_G0C045"
        SQL &= ",tb1.G0C046 as tb1_G0C046"
        SQL &= ",tb1.G0C047 as tb1_G0C047"
        SQL &= ",tb1.G0C156 as tb1_G0C156"
        SQL &= ",tb1.G0C048 as tb1_G0C048"
        SQL &= ",tb1.G0C357 as tb1_G0C357"
        SQL &= ",tb1.G0C358 as tb1_G0C358"
        SQL &= ",tb1.G0C049 as tb1_G0C049"
        SQL &= ",tb1.G0C050 as tb1_G0C050"
        SQL &= ",tb1.G0C051 as tb1_G0C051"
        SQL &= ",tb1.G0C052 as tb1_G0C052"
        SQL &= ",tb1.G0C053 as tb1_G0C053"
        SQL &= ",tb1.G0C359 as tb1_G0C359"
        SQL &= ",tb1.G0C360 as tb1_G0C360"
        SQL &= ",tb1.G0C054 as tb1_G0C054"
        SQL &= ",tb1.G0C055 as tb1_G0C055"
        SQL &= ",tb1.G0C056 as tb1_G0C056"
        SQL &= ",tb1.G0C057 as tb1_G0C057"
        SQL &= ",tb1.G0C058 as tb1_G0C058"
        SQL &= ",tb1.G0C361 as tb1_G0C361"
        SQL &= ",tb1.G0C362 as tb1_G0C362"
        SQL &= ",tb1.G0C059 as tb1_G0C059"
        SQL &= ",tb1.G0C060 as tb1_G0C060"
        SQL &= ",tb1.G0C061 as tb1_G0C061"
        SQL &= ",tb1.G0C062 as tb1_G0C062"
        SQL &= ",tb1.G0C063 as tb1_G0C063"
        SQL &= ",tb1.G0C363 as tb1_G0C363"
        SQL &= ",tb1.G0C364 as tb1_G0C364"
        SQL &= ",tb1.G0C365 as tb1_G0C365"
        SQL &= ",tb1.G0C157 as tb1_G0C157"
        SQL &= ",tb1.G0C158 as tb1_G0C158"
        SQL &= ",tb1.G0C159 as tb1_G0C159"
        SQL &= ",tb1.G0C160 as tb1_G0C160"
        SQL &= ",tb1.G0C161 as tb1_G0C161"
        SQL &= ",tb1.G0C162 as tb1_G0C162"
        SQL &= ",tb1.G0C163 as tb1_G0C163"
        SQL &= ",tb1.G0C366 as tb1_G0C366"
        SQL &= ",tb1.G0C367 as tb1_G0C367"
        SQL &= ",tb1.G0C368 as tb1_G0C368"
        SQL &= ",tb1.G0C164 as tb1_G0C164"
        SQL &= ",tb1.G0C165 as tb1_G0C165"
        SQL &= ",tb1.G0C166 as tb1_G0C166"
        SQL &= ",tb1.G0C167 as tb1_G0C167"
        SQL &= ",tb1.G0C168 as tb1_G0C168"
        SQL &= ",tb1.G0C169 as tb1_G0C169"
        SQL &= ",tb1.G0C170 as tb1_G0C170"
        SQL &= ",tb1.G0C369 as tb1_G0C369"
        SQL &= ",tb1.G0C370 as tb1_G0C370"
        SQL &= ",tb1.G0C371 as tb1_G0C371"
        SQL &= ",tb1.G0C171 as tb1_G0C171"
        SQL &= ",tb1.G0C172 as tb1_G0C172"
        SQL &= ",tb1.G0C173 as tb1_G0C173"
        SQL &= ",tb1.G0C174 as tb1_G0C174"
        SQL &= ",tb1.G0C175 as tb1_G0C175"
        SQL &= ",tb1.G0C176 as tb1_G0C176"
        SQL &= ",tb1.G0C177 as tb1_G0C177"
        SQL &= ",tb1.G0C064 as tb1_G0C064"
        SQL &= ",tb1.G0C105 as tb1_G0C105"
        SQL &= ",tb1.G0C066 as tb1_G0C066"
        SQL &= ",tb1.G0C068 as tb1_G0C068"
        SQL &= ",tb1.G0C069 as tb1_G0C069"
        SQL &= ",tb1.G0C106 as tb1_G0C106"
        SQL &= ",tb1.G0C071 as tb1_G0C071"
        SQL &= ",tb1.G0C073 as tb1_G0C073"
        SQL &= ",tb1.G0C074 as tb1_G0C074"
        ' The three message columns are read only so they can be written back in the GETUC0
        ' UPDATE.
        SQL &= ",tb1.MSG201 as tb1_MSG201"
        SQL &= ",tb1.MSG202 as tb1_MSG202"
        SQL &= ",tb1.MSG203 as tb1_MSG203"
        SQL &= ",tb2.G0C372 as tb2_G0C372"
        SQL &= ",tb2.G0C373 as tb2_G0C373"
        SQL &= ",tb2.G0C374 as tb2_G0C374"
        SQL &= ",tb2.G0C375 as tb2_G0C375"
        SQL &= ",tb2.G0C376 as tb2_G0C376"
        SQL &= ",tb2.G0C581 as tb2_G0C581"
        SQL &= ",tb2.G0C377 as tb2_G0C377"
        SQL &= ",tb2.G0C582 as tb2_G0C582"
        SQL &= ",tb2.G0C378 as tb2_G0C378"
        SQL &= ",tb2.G0C583 as tb2_G0C583"
        SQL &= ",tb2.G0C379 as tb2_G0C379"
        SQL &= ",tb2.G0C380 as tb2_G0C380"
        SQL &= ",tb2.G0C381 as tb2_G0C381"
        SQL &= ",tb2.G0C382 as tb2_G0C382"
        SQL &= ",tb2.G0C383 as tb2_G0C383"
        SQL &= ",tb2.G0C384 as tb2_G0C384"
        SQL &= ",tb2.G0C385 as tb2_G0C385"
        SQL &= ",tb2.G0C386 as tb2_G0C386"
        SQL &= ",tb2.G0C387 as tb2_G0C387"
        SQL &= ",tb2.G0C388 as tb2_G0C388"
        SQL &= ",tb2.G0C389 as tb2_G0C389"
        SQL &= ",tb2.G0C390 as tb2_G0C390"
        SQL &= ",tb2.G0C391 as tb2_G0C391"
        SQL &= ",tb2.G0C392 as tb2_G0C392"
        SQL &= ",tb2.G0C584 as tb2_G0C584"
        SQL &= ",tb2.G0C393 as tb2_G0C393"
        SQL &= ",tb2.G0C585 as tb2_G0C585"
        SQL &= ",tb2.G0C394 as tb2_G0C394"
        SQL &= ",tb2.G0C586 as tb2_G0C586"
        SQL &= ",tb2.G0C395 as tb2_G0C395"
        SQL &= ",tb3.G0C396 as tb3_G0C396"
        SQL &= ",tb3.G0C397 as tb3_G0C397"
        SQL &= ",tb3.G0C398 as tb3_G0C398"
        SQL &= ",tb3.G0C399 as tb3_G0C399"
        SQL &= ",tb3.G0C400 as tb3_G0C400"
        SQL &= ",tb3.G0C587 as tb3_G0C587"
        SQL &= ",tb3.G0C401 as tb3_G0C401"
        SQL &= ",tb3.G0C588 as tb3_G0C588"
        SQL &= ",tb3.G0C402 as tb3_G0C402"
        SQL &= ",tb3.G0C589 as tb3_G0C589"
        SQL &= ",tb3.G0C403 as tb3_G0C403"
        SQL &= ",tb3.G0C404 as tb3_G0C404"
        SQL &= ",tb3.G0C405 as tb3_G0C405"
        SQL &= ",tb3.G0C406 as tb3_G0C406"
        SQL &= ",tb3.G0C407 as tb3_G0C407"
        SQL &= ",tb3.G0C408 as tb3_G0C408"
        SQL &= ",tb3.G0C409 as tb3_G0C409"
        SQL &= ",tb3.G0C410 as tb3_G0C410"
        SQL &= ",tb3.G0C411 as tb3_G0C411"
        SQL &= ",tb3.G0C412 as tb3_G0C412"
        SQL &= ",tb3.G0C413 as tb3_G0C413"
        SQL &= ",tb3.G0C414 as tb3_G0C414"
        SQL &= ",tb3.G0C415 as tb3_G0C415"
        SQL &= ",tb3.G0C416 as tb3_G0C416"
        SQL &= ",tb3.G0C590 as tb3_G0C590"
        SQL &= ",tb3.G0C417 as tb3_G0C417"
        SQL &= ",tb3.G0C591 as tb3_G0C591"
        SQL &= ",tb3.G0C418 as tb3_G0C418"
        SQL &= ",tb3.G0C592 as tb3_G0C592"
        SQL &= ",tb3.G0C419 as tb3_G0C419"
        SQL &= ",tb4.G0C420 as tb4_G0C420"
        SQL &= ",tb4.G0C421 as tb4_G0C421"
        SQL &= ",tb4.G0C422 as tb4_G0C422"
        SQL &= ",tb4.G0C423 as tb4_G0C423"
        SQL &= ",tb4.G0C593 as tb4_G0C593"
        SQL &= ",tb4.G0C424 as tb4_G0C424"
        SQL &= ",tb4.G0C594 as tb4_G0C594"
        SQL &= ",tb4.G0C425 as tb4_G0C425"
        SQL &= ",tb4.G0C426 as tb4_G0C426"
        SQL &= ",tb4.G0C427 as tb4_G0C427"
        SQL &= ",tb4.G0C428 as tb4_G0C428"
        SQL &= ",tb4.G0C429 as tb4_G0C429"
        SQL &= ",tb4.G0C430 as tb4_G0C430"
        SQL &= ",tb4.G0C431 as tb4_G0C431"
        SQL &= ",tb4.G0C432 as tb4_G0C432"
        SQL &= ",tb4.G0C433 as tb4_G0C433"
        SQL &= ",tb4.G0C434 as tb4_G0C434"
        SQL &= ",tb4.G0C435 as tb4_G0C435"
        SQL &= ",tb4.G0C595 as tb4_G0C595"
        SQL &= ",tb4.G0C436 as tb4_G0C436"
        SQL &= ",tb4.G0C596 as tb4_G0C596"
        SQL &= ",tb4.G0C437 as tb4_G0C437"
        SQL &= ",tb5.G0C559 as tb5_G0C559"
        SQL &= ",tb5.G0C560 as tb5_G0C560"
        SQL &= ",tb5.G0C561 as tb5_G0C561"
        SQL &= ",tb5.G0C562 as tb5_G0C562"
        SQL &= ",tb5.G0C563 as tb5_G0C563"
        SQL &= ",tb5.G0C564 as tb5_G0C564"
        SQL &= ",tb5.G0C565 as tb5_G0C565"
        SQL &= ",tb5.G0C566 as tb5_G0C566"
        SQL &= ",tb5.G0C567 as tb5_G0C567"
        SQL &= ",tb5.G0C568 as tb5_G0C568"
        SQL &= ",tb5.G0C569 as tb5_G0C569"
        SQL &= ",tb5.G0C570 as tb5_G0C570"
        SQL &= ",tb5.G0C571 as tb5_G0C571"
        SQL &= ",tb5.G0C572 as tb5_G0C572"
        SQL &= ",tb5.G0C573 as tb5_G0C573"
        SQL &= ",tb5.G0C574 as tb5_G0C574"
        SQL &= ",tb5.G0C575 as tb5_G0C575"
        SQL &= ",tb5.G0C576 as tb5_G0C576"
        SQL &= ",tb5.G0C577 as tb5_G0C577"
        SQL &= ",tb5.G0C578 as tb5_G0C578"
        SQL &= ",tb5.G0C579 as tb5_G0C579"
        SQL &= ",tb5.G0C580 as tb5_G0C580"
        SQL &= ",tb5.G0C597 as tb5_G0C597"
        SQL &= ",tb5.G0C598 as tb5_G0C598"
        SQL &= ",tb5.G0C599 as tb5_G0C599"
        SQL &= ",tb5.G0C600 as tb5_G0C600"
        SQL &= ",tb5.G0C601 as tb5_G0C601"
        SQL &= ",tb5.G0C602 as tb5_G0C602"

        ' All four joins are inner joins, so a GETUC0 row is processed only when GETUC02, GETUC03,
        ' GETUC04 and GETUC05 each have a row with the same TCD, HCD and TUKI; otherwise it is
        ' left untouched. If a joined table has several rows for one key, the GETUC0 row is
        ' updated once per combination, and the last one read decides its GETUC05-based parts.
        SQL &= " from GETUC0 as tb1"
        SQL &= " inner join GETUC02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.TUKI =  tb2.TUKI"
        SQL &= " inner join GETUC03 as tb3 on tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD and tb1.TUKI =  tb3.TUKI"
        SQL &= " inner join GETUC04 as tb4 on tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD and tb1.TUKI =  tb4.TUKI"
        SQL &= " inner join GETUC05 as tb5 on tb1.TCD =  tb5.TCD and tb1.HCD =  tb5.HCD and tb1.TUKI =  tb5.TUKI"
        ' Both ends of the between are gﾈﾝｹﾞﾂ, so only that month matches, and the fixed lower
        ' bound on TUKI also drops earlier months. gikbn1 = 0 limits HCD to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. gikbn1 =
        ' 1 takes every HCD whose 保険者マスタ row for the same TCD and HCD has SEL = 1. Any other value
        ' selects nothing. HCD must also lie in 1 to 887 inclusive, so HCD 888 is skipped even
        ' when gikbn1 = 0 names it.
        SQL &= " " &
                " where " &
                "tb1.TUKI >= '2008/06/01' and " &
                "tb1.TUKI between '" & gﾈﾝｹﾞﾂ & "' and '" & gﾈﾝｹﾞﾂ & "' and " &
                "tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and " &
                "((tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and " & gikbn1.ToString & " = 0) or " &
                 "((select SEL from 保険者マスタ where TCD = tb1.TCD and HCD = tb1.HCD) = 1 and " & gikbn1.ToString & " = 1)) and " &
                "tb1.HCD between 001 and 887;"


        ' The query and every UPDATE share this one Try. Any failure, such as a bad value or a
        ' failed statement, stops the run at that point through the rethrow below.
        Try

            '取得
            dr = db.ExecuteSql2(SQL)

            '2:該当レコードあり
            If dr.HasRows Then
                ' Each pass handles one joined row. It reads all amounts first, then issues the
                ' five UPDATEs in the order GETUC0, GETUC02, GETUC03, GETUC04, GETUC05.
                While dr.Read

                    ' Each value is converted straight to Decimal under Option Strict Off. A NULL
                    ' in any of these columns makes that conversion throw and ends the run through
                    ' the Catch, unlike the message columns below.
                    Dim s_シール代A3_1_1 As Decimal = dr("tb1_G0C031")
                    Dim s_シール代A4_1_2 As Decimal = dr("tb1_G0C032")
                    Dim s_シール代A5_1_3 As Decimal = dr("tb1_G0C033")
                    Dim s_シール代A3_2_1 As Decimal = dr("tb1_G0C034")
                    ' Values suffixed 元 here come from GETUC05 but are added into the same GETUC0
                    ' total as the GETUC0 amounts beside them.
                    Dim s_シール代A3_2_1元 As Decimal = dr("tb5_G0C559")
                    Dim s_シール代A4_2_2 As Decimal = dr("tb1_G0C035")
                    Dim s_シール代A4_2_2元 As Decimal = dr("tb5_G0C560")
                    Dim s_アルコールA3_1_1 As Decimal = dr("tb1_G0C043")
                    Dim s_アルコールA4_1_2 As Decimal = dr("tb1_G0C044")
                    Dim s_アルコールA5_1_3 As Decimal = dr("tb1_G0C045")
                    Dim s_アルコールA3_2_1 As Decimal = dr("tb1_G0C046")
                    Dim s_アルコールA3_2_1元 As Decimal = dr("tb5_G0C562")
                    Dim s_アルコールA4_2_2 As Decimal = dr("tb1_G0C047")
                    Dim s_アルコールA4_2_2元 As Decimal = dr("tb5_G0C563")
                    ' xx through x5 all come from GETUC05 and feed only GETUC05's two totals.
                    ' G0C565–G0C571 make G0C572, and G0C573–G0C579 make G0C580, so each total is
                    ' the sum of the seven columns just before it.
                    Dim xx As Decimal = dr("tb5_G0C565")
                    Dim yy As Decimal = dr("tb5_G0C566")
                    Dim zz As Decimal = dr("tb5_G0C567")
                    Dim x1 As Decimal = dr("tb5_G0C568")
                    Dim y1 As Decimal = dr("tb5_G0C569")
                    Dim z1 As Decimal = dr("tb5_G0C570")
                    Dim x2 As Decimal = dr("tb5_G0C571")
                    Dim x3 As Decimal = dr("tb5_G0C573")
                    Dim y3 As Decimal = dr("tb5_G0C574")
                    Dim z3 As Decimal = dr("tb5_G0C575")
                    Dim x4 As Decimal = dr("tb5_G0C576")
                    Dim y4 As Decimal = dr("tb5_G0C577")
                    Dim z4 As Decimal = dr("tb5_G0C578")
                    Dim x5 As Decimal = dr("tb5_G0C579")
                    ' The a and k groups each gather seven columns of one table and are summed
                    ' into a total of that same table. GETUC02 and GETUC03 keep a and k in
                    ' separate totals, while both GETUC04 totals mix a and k values.
                    Dim a1_1_1 As Decimal = dr("tb2_G0C375")
                    Dim a1_1_2 As Decimal = dr("tb2_G0C376")
                    Dim a1_1_1元 As Decimal = dr("tb2_G0C581")
                    Dim a1_1_2元 As Decimal = dr("tb2_G0C377")
                    Dim a1_1_2元元 As Decimal = dr("tb2_G0C582")
                    Dim a1_2_1 As Decimal = dr("tb2_G0C378")
                    Dim a1_2_1元 As Decimal = dr("tb2_G0C583")
                    Dim k1_1_2 As Decimal = dr("tb2_G0C391")
                    Dim k2_1_2 As Decimal = dr("tb2_G0C392")
                    Dim k1_1_2元 As Decimal = dr("tb2_G0C584")
                    Dim k2_1_2元 As Decimal = dr("tb2_G0C393")
                    Dim k2_1_2元元 As Decimal = dr("tb2_G0C585")
                    Dim k1_2_2 As Decimal = dr("tb2_G0C394")
                    Dim k1_2_2元 As Decimal = dr("tb2_G0C586")
                    Dim a2_4_1 As Decimal = dr("tb3_G0C399")
                    Dim a3_4_1 As Decimal = dr("tb3_G0C400")
                    Dim a2_4_1元 As Decimal = dr("tb3_G0C587")
                    Dim a3_4_1元 As Decimal = dr("tb3_G0C401")
                    Dim a3_4_1元元 As Decimal = dr("tb3_G0C588")
                    Dim a3_5_1 As Decimal = dr("tb3_G0C402")
                    Dim a3_5_1元 As Decimal = dr("tb3_G0C589")
                    Dim k2_4_2 As Decimal = dr("tb3_G0C415")
                    Dim k3_4_2 As Decimal = dr("tb3_G0C416")
                    Dim k2_4_2元 As Decimal = dr("tb3_G0C590")
                    Dim k3_4_2元 As Decimal = dr("tb3_G0C417")
                    Dim k3_4_2元元 As Decimal = dr("tb3_G0C591")
                    Dim k3_5_2 As Decimal = dr("tb3_G0C418")
                    Dim k3_5_2元 As Decimal = dr("tb3_G0C592")
                    Dim a2_5_2 As Decimal = dr("tb4_G0C420")
                    Dim a3_5_2 As Decimal = dr("tb4_G0C421")
                    Dim k1_3_2 As Decimal = dr("tb4_G0C422")
                    Dim k2_3_2 As Decimal = dr("tb4_G0C423")
                    Dim k1_3_2元 As Decimal = dr("tb4_G0C593")
                    Dim k2_3_2元 As Decimal = dr("tb4_G0C424")
                    Dim k2_3_2元元 As Decimal = dr("tb4_G0C594")
                    Dim a3_6_2 As Decimal = dr("tb4_G0C432")
                    Dim k1_5_2 As Decimal = dr("tb4_G0C433")
                    Dim k2_5_2 As Decimal = dr("tb4_G0C434")
                    Dim k3_6_2 As Decimal = dr("tb4_G0C435")
                    Dim k3_6_2元 As Decimal = dr("tb4_G0C595")
                    Dim k4_5_2 As Decimal = dr("tb4_G0C436")
                    Dim k4_5_2元 As Decimal = dr("tb4_G0C596")
                    ' The y values mix GETUC0 and GETUC05 columns and feed the two five-term
                    ' GETUC0 totals G0C069 and G0C074.
                    Dim y3_1_1 As Decimal = dr("tb1_G0C105")
                    Dim y3_2_1 As Decimal = dr("tb1_G0C066")
                    Dim y5_2_2元 As Decimal = dr("tb5_G0C599")
                    Dim y5_2_4元 As Decimal = dr("tb5_G0C600")
                    Dim y4_2_2 As Decimal = dr("tb1_G0C068")
                    Dim y5_2_2 As Decimal = dr("tb1_G0C106")
                    Dim y4_2_3 As Decimal = dr("tb1_G0C071")
                    Dim y5_3_1 As Decimal = dr("tb5_G0C601")
                    Dim y5_3_2 As Decimal = dr("tb5_G0C602")
                    Dim y5_3_5 As Decimal = dr("tb1_G0C073")

                    ' Only the messages are checked for NULL. A NULL becomes an empty string, so
                    ' the UPDATE stores '' and a NULL message turns into an empty one.
                    Dim s_MSG201 As String = If(IsDBNull(dr("tb1_MSG201")), "", dr("tb1_MSG201"))
                    Dim s_MSG202 As String = If(IsDBNull(dr("tb1_MSG202")), "", dr("tb1_MSG202"))
                    Dim s_MSG203 As String = If(IsDBNull(dr("tb1_MSG203")), "", dr("tb1_MSG203"))

                    ' In GETUC0, G0C036, G0C048, G0C069 and G0C074 are rebuilt and the detail
                    ' columns around them are zeroed. The amounts being summed (G0C031–G0C035,
                    ' G0C043–G0C047, G0C066, G0C068, G0C071, G0C073, G0C105, G0C106) are not in
                    ' the zeroed list, so they keep their values.
                    SQL = "UPDATE GETUC0 SET "
                    SQL &= " G0C348 =  " & 0
                    SQL &= ",G0C349 =  " & 0
                    SQL &= ",G0C350 =  " & 0
                    SQL &= ",G0C151 =  " & 0
                    SQL &= ",G0C154 =  " & 0
                    ' Example: G0C031=1000, G0C032=500, G0C033=0, G0C034=200, G0C035=0, plus
                    ' GETUC05's G0C559=50 and G0C560=25, gives G0C036 = 1775. The Decimal is
                    ' turned into text by concatenation before being placed in the statement.
                    SQL &= ",G0C036 =  " & (s_シール代A3_1_1 + s_シール代A4_1_2 + s_シール代A5_1_3 + s_シール代A3_2_1 + s_シール代A4_2_2 + s_シール代A3_2_1元 + s_シール代A4_2_2元)
                    SQL &= ",G0C351 =  " & 0
                    SQL &= ",G0C352 =  " & 0
                    SQL &= ",G0C353 =  " & 0
                    SQL &= ",G0C037 =  " & 0
                    SQL &= ",G0C038 =  " & 0
                    SQL &= ",G0C152 =  " & 0
                    SQL &= ",G0C039 =  " & 0
                    SQL &= ",G0C040 =  " & 0
                    SQL &= ",G0C041 =  " & 0
                    SQL &= ",G0C155 =  " & 0
                    SQL &= ",G0C042 =  " & 0
                    SQL &= ",G0C354 =  " & 0
                    SQL &= ",G0C355 =  " & 0
                    SQL &= ",G0C356 =  " & 0
                    SQL &= ",G0C153 =  " & 0
                    SQL &= ",G0C156 =  " & 0
                    ' This follows the same pattern as G0C036: GETUC0's G0C043–G0C047 plus
                    ' GETUC05's G0C562 and G0C563. For example, 100 + 0 + 0 + 40 + 0 + 10 + 0 =
                    ' 150.
                    SQL &= ",G0C048 =  " & (s_アルコールA3_1_1 + s_アルコールA4_1_2 + s_アルコールA5_1_3 + s_アルコールA3_2_1 + s_アルコールA4_2_2 + s_アルコールA3_2_1元 + s_アルコールA4_2_2元)
                    SQL &= ",G0C357 =  " & 0
                    SQL &= ",G0C358 =  " & 0
                    SQL &= ",G0C049 =  " & 0
                    SQL &= ",G0C050 =  " & 0
                    SQL &= ",G0C051 =  " & 0
                    SQL &= ",G0C052 =  " & 0
                    SQL &= ",G0C053 =  " & 0
                    SQL &= ",G0C359 =  " & 0
                    SQL &= ",G0C360 =  " & 0
                    SQL &= ",G0C054 =  " & 0
                    SQL &= ",G0C055 =  " & 0
                    SQL &= ",G0C056 =  " & 0
                    SQL &= ",G0C057 =  " & 0
                    SQL &= ",G0C058 =  " & 0
                    SQL &= ",G0C361 =  " & 0
                    SQL &= ",G0C362 =  " & 0
                    SQL &= ",G0C059 =  " & 0
                    SQL &= ",G0C060 =  " & 0
                    SQL &= ",G0C061 =  " & 0
                    SQL &= ",G0C062 =  " & 0
                    SQL &= ",G0C063 =  " & 0
                    SQL &= ",G0C363 =  " & 0
                    SQL &= ",G0C364 =  " & 0
                    SQL &= ",G0C365 =  " & 0
                    SQL &= ",G0C157 =  " & 0
                    SQL &= ",G0C158 =  " & 0
                    SQL &= ",G0C159 =  " & 0
                    SQL &= ",G0C160 =  " & 0
                    SQL &= ",G0C161 =  " & 0
                    SQL &= ",G0C162 =  " & 0
                    SQL &= ",G0C163 =  " & 0
                    SQL &= ",G0C366 =  " & 0
                    SQL &= ",G0C367 =  " & 0
                    SQL &= ",G0C368 =  " & 0
                    SQL &= ",G0C164 =  " & 0
                    SQL &= ",G0C165 =  " & 0
                    SQL &= ",G0C166 =  " & 0
                    SQL &= ",G0C167 =  " & 0
                    SQL &= ",G0C168 =  " & 0
                    SQL &= ",G0C169 =  " & 0
                    SQL &= ",G0C170 =  " & 0
                    SQL &= ",G0C369 =  " & 0
                    SQL &= ",G0C370 =  " & 0
                    SQL &= ",G0C371 =  " & 0
                    SQL &= ",G0C171 =  " & 0
                    SQL &= ",G0C172 =  " & 0
                    SQL &= ",G0C173 =  " & 0
                    SQL &= ",G0C174 =  " & 0
                    SQL &= ",G0C175 =  " & 0
                    SQL &= ",G0C176 =  " & 0
                    SQL &= ",G0C177 =  " & 0
                    ' G0C069 = G0C105 + G0C066 + G0C068 from GETUC0, plus G0C599 + G0C600 from
                    ' GETUC05. For example, 300 + 120 + 80 + 10 + 0 = 510.
                    SQL &= ",G0C069 =  " & (y3_1_1 + y3_2_1 + y4_2_2 + y5_2_2元 + y5_2_4元)
                    ' G0C074 = G0C106 + G0C071 + G0C073 from GETUC0, plus G0C601 + G0C602 from
                    ' GETUC05.
                    SQL &= ",G0C074 =  " & (y5_2_2 + y4_2_3 + y5_3_5 + y5_3_1 + y5_3_2)
                    ' Each single quote is doubled, so a message containing it's goes into the
                    ' statement as 'it''s'. The literal stays one string and the stored text comes
                    ' back unchanged.
                    SQL &= ",MSG201 =  '" & s_MSG201.Replace("'", "''") & "'"
                    SQL &= ",MSG202 =  '" & s_MSG202.Replace("'", "''") & "'"
                    SQL &= ",MSG203 =  '" & s_MSG203.Replace("'", "''") & "'"

                    ' The key comes from this row's tb1_PKSEQ, so only the GETUC0 row that took
                    ' part in this join is updated.
                    SQL += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
                    db.ExecuteSql(SQL)
                    ' GETUC02 gets the same treatment: its detail columns are zeroed and two
                    ' totals are rebuilt, keyed by tb2_PKSEQ from the same joined row.
                    SQL = "UPDATE GETUC02 SET "
                    SQL &= " G0C372 =  " & 0
                    SQL &= ",G0C373 =  " & 0
                    SQL &= ",G0C374 =  " & 0
                    ' Example: G0C375=10, G0C376=20, G0C581=0, G0C377=5, G0C582=0, G0C378=15,
                    ' G0C583=0 gives G0C379 = 50. The terms appear in a different order from the
                    ' columns, which does not change the sum.
                    SQL &= ",G0C379 =  " & (a1_1_1 + a1_1_2 + a1_1_2元 + a1_2_1 + a1_1_1元 + a1_1_2元元 + a1_2_1元)
                    SQL &= ",G0C380 =  " & 0
                    SQL &= ",G0C381 =  " & 0
                    SQL &= ",G0C382 =  " & 0
                    SQL &= ",G0C383 =  " & 0
                    SQL &= ",G0C384 =  " & 0
                    SQL &= ",G0C385 =  " & 0
                    SQL &= ",G0C386 =  " & 0
                    SQL &= ",G0C387 =  " & 0
                    SQL &= ",G0C388 =  " & 0
                    SQL &= ",G0C389 =  " & 0
                    SQL &= ",G0C390 =  " & 0
                    ' G0C395 sums G0C391, G0C392, G0C584, G0C393, G0C585, G0C394 and G0C586, none
                    ' of which this statement writes.
                    SQL &= ",G0C395 =  " & (k1_1_2 + k2_1_2 + k2_1_2元 + k1_2_2 + k1_1_2元 + k2_1_2元元 + k1_2_2元)
                    SQL += " where PKSEQ = " & dr("tb2_PKSEQ") & ";"
                    db.ExecuteSql(SQL)
                    ' GETUC03 mirrors GETUC02 with column numbers 24 higher. G0C403 comes from
                    ' G0C399–G0C402 plus G0C587–G0C589, and G0C419 from G0C415–G0C418 plus
                    ' G0C590–G0C592.
                    SQL = "UPDATE GETUC03 SET "
                    SQL &= " G0C396 =  " & 0
                    SQL &= ",G0C397 =  " & 0
                    SQL &= ",G0C398 =  " & 0
                    SQL &= ",G0C403 =  " & (a2_4_1 + a3_4_1 + a3_4_1元 + a3_5_1 + a2_4_1元 + a3_4_1元元 + a3_5_1元)
                    SQL &= ",G0C404 =  " & 0
                    SQL &= ",G0C405 =  " & 0
                    SQL &= ",G0C406 =  " & 0
                    SQL &= ",G0C407 =  " & 0
                    SQL &= ",G0C408 =  " & 0
                    SQL &= ",G0C409 =  " & 0
                    SQL &= ",G0C410 =  " & 0
                    SQL &= ",G0C411 =  " & 0
                    SQL &= ",G0C412 =  " & 0
                    SQL &= ",G0C413 =  " & 0
                    SQL &= ",G0C414 =  " & 0
                    SQL &= ",G0C419 =  " & (k2_4_2 + k3_4_2 + k3_4_2元 + k3_5_2 + k2_4_2元 + k3_4_2元元 + k3_5_2元)
                    SQL += " where PKSEQ = " & dr("tb3_PKSEQ") & ";"
                    db.ExecuteSql(SQL)
                    ' Unlike GETUC02 and GETUC03, GETUC04 has no zeroed columns before its first
                    ' total; only G0C426–G0C431 are cleared, between its two totals.
                    SQL = "UPDATE GETUC04 SET "
                    ' G0C425 takes G0C420–G0C424 plus G0C593 and G0C594. For example, 40 + 0 + 25
                    ' + 5 + 0 + 0 + 10 = 80.
                    SQL &= " G0C425 =  " & (a2_5_2 + a3_5_2 + k1_3_2 + k2_3_2 + k2_3_2元 + k1_3_2元 + k2_3_2元元)
                    SQL &= ",G0C426 =  " & 0
                    SQL &= ",G0C427 =  " & 0
                    SQL &= ",G0C428 =  " & 0
                    SQL &= ",G0C429 =  " & 0
                    SQL &= ",G0C430 =  " & 0
                    SQL &= ",G0C431 =  " & 0
                    ' G0C437 takes G0C432–G0C436 plus G0C595 and G0C596.
                    SQL &= ",G0C437 =  " & (a3_6_2 + k1_5_2 + k2_5_2 + k3_6_2 + k4_5_2 + k3_6_2元 + k4_5_2元)


                    SQL += " where PKSEQ = " & dr("tb4_PKSEQ") & ";"
                    db.ExecuteSql(SQL)
                    ' Only GETUC05's two totals are rewritten here and nothing is zeroed. Its
                    ' source columns also feed GETUC0's totals, and they stay intact for them.
                    SQL = "UPDATE GETUC05 SET "
                    ' Example: G0C565–G0C571 = 1, 2, 3, 0, 0, 4, 5 gives G0C572 = 15.
                    SQL &= " G0C572 =  " & (xx + yy + zz + x1 + y1 + z1 + x2)
                    SQL &= ",G0C580 =  " & (x3 + y3 + z3 + x4 + y4 + z4 + x5)
                    SQL += " where PKSEQ = " & dr("tb5_PKSEQ") & ";"
                    db.ExecuteSql(SQL)

                End While
            End If

            ' Reached when the loop ends normally, including when no row matched and nothing was
            ' updated.
            flg = True
        Catch ex As Exception
            ' The new exception puts the method name before the original message and keeps the
            ' original as InnerException. The Finally block still disposes the reader before it
            ' propagates.
            Throw New Exception("GC0更42 " & ex.Message, ex)
        Finally
            '閉じる
            If dr IsNot Nothing Then dr.Dispose()
        End Try
        ' Reached only after success, so the caller gets True or an exception.
        Return flg
    End Function

End Class
