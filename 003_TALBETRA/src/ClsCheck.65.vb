' Compares one report's figures from JISY0823 for a given year and TCD against the matching
' JISY08F32A row, and against fixed range and ordering rules, then writes every result into the
' shared two-dimensional array HJERRW. J07035CHK runs a single query and turns each returned row
' into one new column of HJERRW at index OUTCNT. That column holds header cells, a check code per
' test, the two values compared and a verdict mark. The selection depends on the shared values
' gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and on the connection object dbj, so these must be set
' before the call. OUTCNT must already hold the number of columns written so far, because this
' method appends after it rather than starting from zero.
Partial Public Class ClsCheck

    ''' <summary>
    ''' The argument g選択 picks which HCD values are read. With 0, only the single HCD in
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is read. With 1, every HCD whose 保険者マスタ row has SEL = 1 is read. Any other
    ''' value matches no rows, because both branches of the WHERE clause are then false. The method
    ''' returns True once it finishes, and any failure reaches the caller as an exception.
    ''' </summary>
    Public Function J07035CHK(ByVal g選択 As Integer) As Boolean

        ' The reader starts as Nothing so the Finally block can tell whether a reader was ever
        ' opened and still needs disposing.
        Dim rs As Odbc.OdbcDataReader = Nothing
        Dim SqlString As String = ""

        ' Every column is aliased with a tb1_ or tb2_ prefix because both tables have a column
        ' named J0151. All rs(...) lookups below use these aliases, so renaming a column here
        ' means changing its lookup in the loop too.
        SqlString = "SELECT "
        ' These four key columns become header slots 0 to 3 of each HJERRW column.
        SqlString += " tb1.NENDO As tb1_NENDO"
        SqlString += ", tb1.TUKI As tb1_TUKI"
        SqlString += ", tb1.TCD As tb1_TCD"
        SqlString += ", tb1.HCD As tb1_HCD"
        ' J0001 is the only tb1 figure shown with eight decimal places, in check EJ73501, where it
        ' must equal the first tb2 value exactly.
        SqlString += ", tb1.J0001 As tb1_J0001"
        SqlString += ", tb1.J0011 As tb1_J0011"             '54
        SqlString += ", tb1.J0012 As tb1_J0012"
        SqlString += ", tb1.J0013 As tb1_J0013"             '55
        SqlString += ", tb1.J0017 As tb1_J0017"
        SqlString += ", tb1.J0021 As tb1_J0021"             '56
        SqlString += ", tb1.J0022 As tb1_J0022"
        SqlString += ", tb1.J0023 As tb1_J0023"             '57
        SqlString += ", tb1.J0025 As tb1_J0025"
        SqlString += ", tb1.J0026 As tb1_J0026"
        SqlString += ", tb1.J0027 As tb1_J0027"
        SqlString += ", tb1.J0028 As tb1_J0028"
        SqlString += ", tb1.J0029 As tb1_J0029"
        SqlString += ", tb1.J0031 As tb1_J0031"             '58
        SqlString += ", tb1.J0032 As tb1_J0032"
        SqlString += ", tb1.J0033 As tb1_J0033"             '59
        SqlString += ", tb1.J0037 As tb1_J0037"
        SqlString += ", tb1.J0041 As tb1_J0041"             '60
        SqlString += ", tb1.J0042 As tb1_J0042"
        SqlString += ", tb1.J0043 As tb1_J0043"             '61
        SqlString += ", tb1.J0045 As tb1_J0045"
        SqlString += ", tb1.J0046 As tb1_J0046"
        SqlString += ", tb1.J0047 As tb1_J0047"
        SqlString += ", tb1.J0048 As tb1_J0048"
        SqlString += ", tb1.J0049 As tb1_J0049"
        SqlString += ", tb1.J0051 As tb1_J0051"             '62
        SqlString += ", tb1.J0052 As tb1_J0052"
        SqlString += ", tb1.J0053 As tb1_J0053"             '63
        SqlString += ", tb1.J0057 As tb1_J0057"             '64
        SqlString += ", tb1.J0061 As tb1_J0061"             '67
        SqlString += ", tb1.J0062 As tb1_J0062"             '67
        SqlString += ", tb1.J0071 As tb1_J0071"             '74
        SqlString += ", tb1.J0072 As tb1_J0072"             '75
        SqlString += ", tb1.J0081 As tb1_J0081"             '88
        SqlString += ", tb1.J0082 As tb1_J0082"             '89
        SqlString += ", tb1.J0083 As tb1_J0083"             '90
        SqlString += ", tb1.J0085 As tb1_J0085"             '91
        SqlString += ", tb1.J0086 As tb1_J0086"             '92
        SqlString += ", tb1.J0088 As tb1_J0088"             '93
        SqlString += ", tb1.J0089 As tb1_J0089"             '94
        SqlString += ", tb1.J0091 As tb1_J0091"
        SqlString += ", tb1.J0092 As tb1_J0092"
        SqlString += ", tb1.J0101 As tb1_J0101"
        SqlString += ", tb1.J0102 As tb1_J0102"
        SqlString += ", tb1.J0103 As tb1_J0103"
        SqlString += ", tb1.J0105 As tb1_J0105"             '95
        SqlString += ", tb1.J0106 As tb1_J0106"             '96
        SqlString += ", tb1.J0108 As tb1_J0108"             '97
        SqlString += ", tb1.J0109 As tb1_J0109"             '98
        SqlString += ", tb1.J0111 As tb1_J0111"             '99
        SqlString += ", tb1.J0112 As tb1_J0112"             '00
        SqlString += ", tb1.J0121 As tb1_J0121"             '02
        SqlString += ", tb1.J0122 As tb1_J0122"             '02
        SqlString += ", tb1.J0131 As tb1_J0131"             '07
        SqlString += ", tb1.J0132 As tb1_J0132"             '08
        SqlString += ", tb1.J0133 As tb1_J0133"             '09
        SqlString += ", tb1.J0137 As tb1_J0137"             '10
        SqlString += ", tb1.J0141 As tb1_J0141"             '11
        SqlString += ", tb1.J0142 As tb1_J0142"
        SqlString += ", tb1.J0143 As tb1_J0143"             '12
        SqlString += ", tb1.J0147 As tb1_J0147"             '13
        SqlString += ", tb1.J0151 As tb1_J0151"             '26
        SqlString += ", tb1.J0152 As tb1_J0152"             '27
        SqlString += ", tb1.J0161 As tb1_J0161"             '38
        SqlString += ", tb1.J0162 As tb1_J0162"             '39
        SqlString += ", tb1.J0163 As tb1_J0163"             '40
        SqlString += ", tb1.J0167 As tb1_J0167"             '41
        SqlString += ", tb1.J0171 As tb1_J0171"             '42
        SqlString += ", tb1.J0172 As tb1_J0172"             '43
        SqlString += ", tb1.J0173 As tb1_J0173"             '44
        SqlString += ", tb1.J0177 As tb1_J0177"             '45
        SqlString += ", tb1.J0181 As tb1_J0181"             '46
        SqlString += ", tb1.J0182 As tb1_J0182"             '47
        SqlString += ", tb1.J0191 As tb1_J0191"             '48
        SqlString += ", tb1.J0192 As tb1_J0192"             '49
        ' These tb2 columns come through a LEFT JOIN, so a tb1 row with no partner still appears,
        ' with every tb2_ column null. Those nulls end up as "0" in buf further down.
        SqlString += ", tb2.J0151 As tb2_J0151"             '27
        SqlString += ", tb2.J1501 As tb2_J1501"             '27
        SqlString += ", tb2.J1502 As tb2_J1502"             '27
        SqlString += ", tb2.J1503 As tb2_J1503"             '27
        SqlString += ", tb2.J1504 As tb2_J1504"             '27
        SqlString += ", tb2.J1505 As tb2_J1505"             '27
        SqlString += ", tb2.J1506 As tb2_J1506"             '27
        SqlString += ", tb2.J1508 As tb2_J1508"             '27
        SqlString += ", tb2.J1509 As tb2_J1509"             '27
        SqlString += ", tb2.J2501 As tb2_J2501"             '45
        SqlString += ", tb2.J2502 As tb2_J2502"             '45
        SqlString += ", tb2.J2503 As tb2_J2503"             '45
        SqlString += ", tb2.J2504 As tb2_J2504"             '45
        SqlString += ", tb2.J2505 As tb2_J2505"             '45
        SqlString += ", tb2.J2506 As tb2_J2506"             '45
        SqlString += ", tb2.J2508 As tb2_J2508"             '45
        SqlString += ", tb2.J2509 As tb2_J2509"             '45
        SqlString += ", tb2.J3501 As tb2_J3501"             '65
        SqlString += ", tb2.J3502 As tb2_J3502"             '65
        SqlString += ", tb2.J3503 As tb2_J3503"             '65
        SqlString += ", tb2.J3504 As tb2_J3504"             '65
        SqlString += ", tb2.J3505 As tb2_J3505"             '65
        SqlString += ", tb2.J3508 As tb2_J3508"             '65
        SqlString += ", tb2.J3509 As tb2_J3509"             '65
        SqlString += ", tb2.J4501 As tb2_J4501"
        SqlString += ", tb2.J4502 As tb2_J4502"
        SqlString += ", tb2.J4503 As tb2_J4503"
        SqlString += ", tb2.J4504 As tb2_J4504"
        SqlString += ", tb2.J4505 As tb2_J4505"
        SqlString += ", tb2.J4508 As tb2_J4508"
        SqlString += ", tb2.J4509 As tb2_J4509"
        SqlString += " FROM JISY0823 As tb1 "
        ' The join matches on NENDO, TCD and HCD but not TUKI, so one tb2 row pairs with every tb1
        ' row of that key whatever its month. If tb2 held two rows for one key, each tb1 row would
        ' be returned twice and produce two columns.
        SqlString += " LEFT JOIN JISY08F32A As tb2"
        SqlString += " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"
        ' The year is embedded as a quoted literal with each apostrophe doubled. The TCD and HCD
        ' values on the next lines are inserted as bare numbers through ToString.
        SqlString += " where tb1.NENDO='" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "'"
        SqlString += " AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' SQL binds AND tighter than OR, so this reads as (HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ AND g選択 = 0) OR (SEL
        ' = 1 AND g選択 = 1). Because g選択 is pasted in as a literal, a value of 1 yields "1=0 OR ...
        ' AND 1=1", which switches off the first branch and switches on the second.
        SqlString += " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0"
        ' This scalar subquery yields null when 保険者マスタ has no row for that TCD and HCD, and a
        ' comparison with null is not true, so such rows are left out in mode 1.
        SqlString += " OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1"
        SqlString += " AND " & g選択 & "=1))"
        ' The range applies in both modes, so even a chosen HCD outside 001 to 299 returns no
        ' rows.
        SqlString += " AND tb1.HCD between 001 AND 299 "                '20171214

        ' The result is preset to False, but the normal path ends in Return True and every failure
        ' is rethrown. A caller therefore sees either True or an exception.
        J07035CHK = False

        Try
            ' ExecuteSql2 hands back a reader that is read forward only. Each row it yields
            ' becomes exactly one new column of HJERRW.
            rs = dbj.ExecuteSql2(SqlString)
            If rs.HasRows Then
                While rs.Read
                    ' Converting NENDO to Date raises an exception when the year value cannot
                    ' convert, and that exception ends the whole run through the Catch below.
                    Dim チェック As Date = CType(rs("tb1_NENDO"), Date)

                    ' buf has 32 slots, 0 to 31, and only 0 to 30 are filled from tb2. Every slot
                    ' starts as "0", so a missing tb2 row or a null column compares as zero
                    ' instead of failing.
                    Dim buf(31) As String
                    For i As Integer = 0 To 31
                        buf(i) = "0"
                    Next

                    ' Inside the Read loop this test is always true, so each tb2 value that is not
                    ' null is copied into its buf slot.
                    If rs.HasRows Then
                        ' Each value reaches buf through implicit conversion to String and is
                        ' parsed back into a number by Val further down.
                        If IsDBNull(rs("tb2_J0151")) = False Then buf(0) = rs("tb2_J0151") '27 外入院-入院
                        If IsDBNull(rs("tb2_J1501")) = False Then buf(1) = rs("tb2_J1501") '28-1 退院調整加算　算定人数
                        If IsDBNull(rs("tb2_J1502")) = False Then buf(2) = rs("tb2_J1502") '28-2 退院調整加算　延回数
                        If IsDBNull(rs("tb2_J1503")) = False Then buf(3) = rs("tb2_J1503") '28-3 再入院時栄養連携加算　算定人数
                        If IsDBNull(rs("tb2_J1504")) = False Then buf(4) = rs("tb2_J1504") '28-4 再入院時栄養連携加算　延回数
                        If IsDBNull(rs("tb2_J1505")) = False Then buf(5) = rs("tb2_J1505") '28-5 外泊時費用　算定人数
                        If IsDBNull(rs("tb2_J1506")) = False Then buf(6) = rs("tb2_J1506") '28-6 外泊時費用　延回数
                        If IsDBNull(rs("tb2_J1508")) = False Then buf(7) = rs("tb2_J1508") '28-8 試行的退所時相談支援加算　算定人数
                        If IsDBNull(rs("tb2_J1509")) = False Then buf(8) = rs("tb2_J1509") '28-9 試行的退所時相談支援加算　延回数
                        If IsDBNull(rs("tb2_J2501")) = False Then buf(9) = rs("tb2_J2501") '45-1 認知症専門ケア加算(Ⅰ)　算定人数
                        If IsDBNull(rs("tb2_J2502")) = False Then buf(10) = rs("tb2_J2502") '45-2 認知症専門ケア加算(Ⅰ)　延回数
                        If IsDBNull(rs("tb2_J2503")) = False Then buf(11) = rs("tb2_J2503") '45-3 認知症専門ケア加算(Ⅱ)　算定人数
                        If IsDBNull(rs("tb2_J2504")) = False Then buf(12) = rs("tb2_J2504") '45-4 認知症専門ケア加算(Ⅱ)　延回数
                        If IsDBNull(rs("tb2_J2505")) = False Then buf(13) = rs("tb2_J2505") '45-5 認知症地域包括ケア推進体制加算　算定人数
                        If IsDBNull(rs("tb2_J2506")) = False Then buf(14) = rs("tb2_J2506") '45-6 認知症地域包括ケア推進体制加算　延回数
                        If IsDBNull(rs("tb2_J2508")) = False Then buf(15) = rs("tb2_J2508") '45-8 専門医による認知症診断加算　算定人数
                        If IsDBNull(rs("tb2_J2509")) = False Then buf(16) = rs("tb2_J2509") '45-9 専門医による認知症診断加算　延回数
                        If IsDBNull(rs("tb2_J3501")) = False Then buf(17) = rs("tb2_J3501") '65-1 地域包括診療加算　算定人数
                        If IsDBNull(rs("tb2_J3502")) = False Then buf(18) = rs("tb2_J3502") '65-2 地域包括診療加算　延回数
                        If IsDBNull(rs("tb2_J3503")) = False Then buf(19) = rs("tb2_J3503") '65-3 地域包括入院医療管理加算　算定人数
                        If IsDBNull(rs("tb2_J3504")) = False Then buf(20) = rs("tb2_J3504") '65-4 地域包括入院医療管理加算　延回数
                        If IsDBNull(rs("tb2_J3505")) = False Then buf(21) = rs("tb2_J3505") '65-5 栄養マネジメント加算　算定人数
                        If IsDBNull(rs("tb2_J3508")) = False Then buf(22) = rs("tb2_J3508") '65-8 経口移行加算　算定人数
                        If IsDBNull(rs("tb2_J3509")) = False Then buf(23) = rs("tb2_J3509") '65-9 経口移行加算　延回数
                        ' Slots 24 to 30 take the J45xx columns, which feed the equality checks
                        ' EJ73537 to EJ73543.
                        If IsDBNull(rs("tb2_J4501")) = False Then buf(24) = rs("tb2_J4501")
                        If IsDBNull(rs("tb2_J4502")) = False Then buf(25) = rs("tb2_J4502")
                        If IsDBNull(rs("tb2_J4503")) = False Then buf(26) = rs("tb2_J4503")
                        If IsDBNull(rs("tb2_J4504")) = False Then buf(27) = rs("tb2_J4504")
                        If IsDBNull(rs("tb2_J4505")) = False Then buf(28) = rs("tb2_J4505")
                        If IsDBNull(rs("tb2_J4508")) = False Then buf(29) = rs("tb2_J4508")
                        If IsDBNull(rs("tb2_J4509")) = False Then buf(30) = rs("tb2_J4509")
                    End If

                    ' Each ratio divides the second column of a pair by the first and rounds to
                    ' two decimals. A zero denominator gives 0 instead of a division error. For
                    ' example, J0012 = 7 and J0011 = 9 give 0.777..., which rounds to 0.78. These
                    ' ratios are used only by the range checks at the end of the loop.
                    Dim ratioH As Decimal = If(rs("tb1_J0011") <> 0, Round(rs("tb1_J0012") / rs("tb1_J0011"), 2, 0), 0)
                    Dim ratioI As Decimal = If(rs("tb1_J0021") <> 0, Round(rs("tb1_J0022") / rs("tb1_J0021"), 2, 0), 0)
                    Dim ratioJ As Decimal = If(rs("tb1_J0031") <> 0, Round(rs("tb1_J0032") / rs("tb1_J0031"), 2, 0), 0)
                    Dim ratioK As Decimal = If(rs("tb1_J0041") <> 0, Round(rs("tb1_J0042") / rs("tb1_J0041"), 2, 0), 0)
                    Dim ratioL As Decimal = If(rs("tb1_J0051") <> 0, Round(rs("tb1_J0052") / rs("tb1_J0051"), 2, 0), 0)
                    Dim ratioAH As Decimal = If(rs("tb1_J0131") <> 0, Round(rs("tb1_J0132") / rs("tb1_J0131"), 2, 0), 0)
                    Dim ratioAI As Decimal = If(rs("tb1_J0141") <> 0, Round(rs("tb1_J0142") / rs("tb1_J0141"), 2, 0), 0)
                    Dim ratioAK As Decimal = If(rs("tb1_J0161") <> 0, Round(rs("tb1_J0162") / rs("tb1_J0161"), 2, 0), 0)
                    Dim ratioAL As Decimal = If(rs("tb1_J0171") <> 0, Round(rs("tb1_J0172") / rs("tb1_J0171"), 2, 0), 0)

                    ' Val reads the leading number of each buf string, so the "0" defaults and
                    ' stored figures both become Decimal values, and text with no leading number
                    ' becomes 0.
                    Dim v As Decimal = Val(buf(0)) '外入院-入院
                    Dim w As Decimal = Val(buf(1)) '28-1 退院調整加算　算定人数
                    Dim x As Decimal = Val(buf(2)) '28-2 退院調整加算　延回数
                    Dim y As Decimal = Val(buf(3)) '28-3 再入院時栄養連携加算　算定人数
                    Dim z As Decimal = Val(buf(4)) '28-4 再入院時栄養連携加算　延回数
                    Dim aa As Decimal = Val(buf(5)) '28-5 外泊時費用　算定人数
                    Dim ab As Decimal = Val(buf(6)) '28-6 外泊時費用　延回数
                    Dim ac As Decimal = Val(buf(7)) '28-8 試行的退所時相談支援加算　算定人数
                    Dim ad As Decimal = Val(buf(8)) '28-9 試行的退所時相談支援加算　延回数
                    Dim ae As Decimal = Val(buf(9)) '45-1 認知症専門ケア加算(Ⅰ)　算定人数
                    Dim af As Decimal = Val(buf(10)) '45-2 認知症専門ケア加算(Ⅰ)　延回数
                    Dim ag As Decimal = Val(buf(11)) '45-3 認知症専門ケア加算(Ⅱ)　算定人数
                    Dim ah As Decimal = Val(buf(12)) '45-4 認知症専門ケア加算(Ⅱ)　延回数
                    Dim ai As Decimal = Val(buf(13)) '45-5 認知症地域包括ケア推進体制加算　算定人数
                    Dim aj As Decimal = Val(buf(14)) '45-6 認知症地域包括ケア推進体制加算　延回数
                    Dim ak As Decimal = Val(buf(15)) '45-8 専門医による認知症診断加算　算定人数
                    Dim al As Decimal = Val(buf(16)) '45-9 専門医による認知症診断加算　延回数
                    Dim am As Decimal = Val(buf(17)) '65-1 地域包括診療加算　算定人数
                    Dim an As Decimal = Val(buf(18)) '65-2 地域包括診療加算　延回数
                    Dim ao As Decimal = Val(buf(19)) '65-3 地域包括入院医療管理加算　算定人数
                    Dim ap As Decimal = Val(buf(20)) '65-4 地域包括入院医療管理加算　延回数
                    Dim aq As Decimal = Val(buf(21)) '65-5 栄養マネジメント加算　算定人数
                    Dim ar As Decimal = Val(buf(22)) '65-8 経口移行加算　算定人数
                    Dim az As Decimal = Val(buf(23)) '65-9 経口移行加算　延回数
                    Dim ba As Decimal = Val(buf(24))
                    Dim bb As Decimal = Val(buf(25))
                    Dim bc As Decimal = Val(buf(26))
                    Dim bd As Decimal = Val(buf(27))
                    Dim be As Decimal = Val(buf(28))
                    Dim bf1 As Decimal = Val(buf(29))
                    Dim bg As Decimal = Val(buf(30))

                    ' OUTCNT is raised before use, so the first row goes one column past the value
                    ' OUTCNT had on entry. ReDim Preserve may only grow the last dimension, which
                    ' is why the first bound stays 400 while the column count grows by one per
                    ' row.
                    OUTCNT += 1
                    ReDim Preserve HJERRW(400, OUTCNT)
                    HJERRW(0, OUTCNT) = rs("tb1_NENDO")
                    ' A null month is stored as an empty string, while the year, TCD and HCD are
                    ' copied as read.
                    If IsDBNull(rs("tb1_TUKI")) = False Then HJERRW(1, OUTCNT) = rs("tb1_TUKI") Else HJERRW(1, OUTCNT) = ""
                    HJERRW(2, OUTCNT) = rs("tb1_TCD")
                    HJERRW(3, OUTCNT) = rs("tb1_HCD")
                    ' Slots 4 and 5 carry the same report number and form name on every column
                    ' this method writes.
                    HJERRW(4, OUTCNT) = 506                                         '  帳票種類
                    HJERRW(5, OUTCNT) = "様式第７－３（その５）"                     '  帳票名
                    HJERRW(6, OUTCNT) = "EJ73501"
                    ' Each check uses four cells. Slot k (6 to 85) holds its code, k+80 the first
                    ' value, k+160 the value it is compared with and k+240 the verdict. The
                    ' verdict is ○ when the test passes, × on an equality mismatch and △ on a
                    ' failed range or ordering test. Here k = 6, so the cells are 86, 166 and 246.
                    HJERRW(86, OUTCNT) = Val(rs("tb1_J0001") + 0).ToString("#,0.00000000")
                    HJERRW(86 + 80, OUTCNT) = Val(v).ToString("#,0.00000000") '外入院-入院
                    ' Adding 0 to a reader value makes the late-bound operand numeric, so the
                    ' comparison with the Decimal is done as a number and not as text.
                    HJERRW(86 + 160, OUTCNT) = If(rs("tb1_J0001") + 0 = v, "○", "×")
                    HJERRW(7, OUTCNT) = "EJ73502"
                    ' The tb1 columns are not numbered in step with buf. J0021 to J0029 (skipping
                    ' J0024) pair with w to ad, and J0041 to J0049 (skipping J0044) pair with ae
                    ' to al. Any new pairing must therefore be checked against both the select
                    ' list and the buf index.
                    HJERRW(87, OUTCNT) = Val(rs("tb1_J0021") + 0).ToString("#,0")
                    HJERRW(87 + 80, OUTCNT) = Val(w).ToString("#,0") '28-1 退院調整加算　算定人数
                    HJERRW(87 + 160, OUTCNT) = If(rs("tb1_J0021") + 0 = w, "○", "×")

                    HJERRW(8, OUTCNT) = "EJ73503"
                    HJERRW(88, OUTCNT) = Val(rs("tb1_J0022") + 0).ToString("#,0")
                    HJERRW(88 + 80, OUTCNT) = Val(x).ToString("#,0") '28-2 退院調整加算　延回数
                    HJERRW(88 + 160, OUTCNT) = If(rs("tb1_J0022") + 0 = x, "○", "×")

                    HJERRW(9, OUTCNT) = "EJ73504"
                    HJERRW(89, OUTCNT) = Val(rs("tb1_J0023") + 0).ToString("#,0")
                    HJERRW(89 + 80, OUTCNT) = Val(y).ToString("#,0") '28-3 再入院時栄養連携加算　算定人数
                    HJERRW(89 + 160, OUTCNT) = If(rs("tb1_J0023") + 0 = y, "○", "×")

                    ' Slot 10 and its cells 90, 170 and 250 are left empty, so no EJ73505 entry
                    ' appears while later checks keep their fixed slots.
                    HJERRW(10, OUTCNT) = ""
                    HJERRW(90, OUTCNT) = ""
                    HJERRW(90 + 80, OUTCNT) = ""
                    HJERRW(90 + 160, OUTCNT) = ""

                    HJERRW(11, OUTCNT) = "EJ73506"
                    HJERRW(91, OUTCNT) = Val(rs("tb1_J0025") + 0).ToString("#,0")
                    HJERRW(91 + 80, OUTCNT) = Val(z).ToString("#,0") '28-4 再入院時栄養連携加算　延回数
                    HJERRW(91 + 160, OUTCNT) = If(rs("tb1_J0025") + 0 = z, "○", "×")

                    HJERRW(12, OUTCNT) = "EJ73507"
                    HJERRW(92, OUTCNT) = Val(rs("tb1_J0026") + 0).ToString("#,0")
                    HJERRW(92 + 80, OUTCNT) = Val(aa).ToString("#,0") '28-5 外泊時費用　算定人数
                    HJERRW(92 + 160, OUTCNT) = If(rs("tb1_J0026") + 0 = aa, "○", "×")

                    HJERRW(13, OUTCNT) = "EJ73508"
                    HJERRW(93, OUTCNT) = Val(rs("tb1_J0027") + 0).ToString("#,0")
                    HJERRW(93 + 80, OUTCNT) = Val(ab).ToString("#,0") '28-6 外泊時費用　延回数
                    HJERRW(93 + 160, OUTCNT) = If(rs("tb1_J0027") + 0 = ab, "○", "×")

                    HJERRW(14, OUTCNT) = "EJ73509"
                    HJERRW(94, OUTCNT) = Val(rs("tb1_J0028") + 0).ToString("#,0")
                    HJERRW(94 + 80, OUTCNT) = Val(ac).ToString("#,0") '28-8 試行的退所時相談支援加算　算定人数
                    HJERRW(94 + 160, OUTCNT) = If(rs("tb1_J0028") + 0 = ac, "○", "×")

                    HJERRW(15, OUTCNT) = "EJ73510"
                    HJERRW(95, OUTCNT) = Val(rs("tb1_J0029") + 0).ToString("#,0")
                    HJERRW(95 + 80, OUTCNT) = Val(ad).ToString("#,0") '28-9 試行的退所時相談支援加算　延回数
                    HJERRW(95 + 160, OUTCNT) = If(rs("tb1_J0029") + 0 = ad, "○", "×")

                    HJERRW(16, OUTCNT) = "EJ73511"
                    HJERRW(96, OUTCNT) = Val(rs("tb1_J0041") + 0).ToString("#,0")
                    HJERRW(96 + 80, OUTCNT) = Val(ae).ToString("#,0") '45-1 認知症専門ケア加算(Ⅰ)　算定人数
                    HJERRW(96 + 160, OUTCNT) = If(rs("tb1_J0041") + 0 = ae, "○", "×")

                    HJERRW(17, OUTCNT) = "EJ73512"
                    HJERRW(97, OUTCNT) = Val(rs("tb1_J0042") + 0).ToString("#,0")
                    HJERRW(97 + 80, OUTCNT) = Val(af).ToString("#,0") '45-2 認知症専門ケア加算(Ⅰ)　延回数
                    HJERRW(97 + 160, OUTCNT) = If(rs("tb1_J0042") + 0 = af, "○", "×")

                    HJERRW(18, OUTCNT) = "EJ73513"
                    HJERRW(98, OUTCNT) = Val(rs("tb1_J0043") + 0).ToString("#,0")
                    HJERRW(98 + 80, OUTCNT) = Val(ag).ToString("#,0") '45-3 認知症専門ケア加算(Ⅱ)　算定人数
                    HJERRW(98 + 160, OUTCNT) = If(rs("tb1_J0043") + 0 = ag, "○", "×")

                    ' Slot 19 is blanked the same way, so EJ73514 yields no entry.
                    HJERRW(19, OUTCNT) = ""
                    HJERRW(99, OUTCNT) = ""
                    HJERRW(99 + 80, OUTCNT) = ""
                    HJERRW(99 + 160, OUTCNT) = ""

                    HJERRW(20, OUTCNT) = "EJ73515"
                    HJERRW(100, OUTCNT) = Val(rs("tb1_J0045") + 0).ToString("#,0")
                    HJERRW(100 + 80, OUTCNT) = Val(ah).ToString("#,0") '45-4 認知症専門ケア加算(Ⅱ)　延回数
                    HJERRW(100 + 160, OUTCNT) = If(rs("tb1_J0045") + 0 = ah, "○", "×")

                    HJERRW(21, OUTCNT) = "EJ73516"
                    HJERRW(101, OUTCNT) = Val(rs("tb1_J0046") + 0).ToString("#,0")
                    HJERRW(101 + 80, OUTCNT) = Val(ai).ToString("#,0") '45-5 認知症地域包括ケア推進体制加算　算定人数
                    HJERRW(101 + 160, OUTCNT) = If(rs("tb1_J0046") + 0 = ai, "○", "×")

                    HJERRW(22, OUTCNT) = "EJ73517"
                    HJERRW(102, OUTCNT) = Val(rs("tb1_J0047") + 0).ToString("#,0")
                    HJERRW(102 + 80, OUTCNT) = Val(aj).ToString("#,0") '45-6 認知症地域包括ケア推進体制加算　延回数
                    HJERRW(102 + 160, OUTCNT) = If(rs("tb1_J0047") + 0 = aj, "○", "×")

                    HJERRW(23, OUTCNT) = "EJ73518"
                    HJERRW(103, OUTCNT) = Val(rs("tb1_J0048") + 0).ToString("#,0")
                    HJERRW(103 + 80, OUTCNT) = Val(ak).ToString("#,0") '45-8 専門医による認知症診断加算　算定人数
                    HJERRW(103 + 160, OUTCNT) = If(rs("tb1_J0048") + 0 = ak, "○", "×")

                    HJERRW(24, OUTCNT) = "EJ73519"
                    HJERRW(104, OUTCNT) = Val(rs("tb1_J0049") + 0).ToString("#,0")
                    HJERRW(104 + 80, OUTCNT) = Val(al).ToString("#,0") '45-9 専門医による認知症診断加算　延回数
                    HJERRW(104 + 160, OUTCNT) = If(rs("tb1_J0049") + 0 = al, "○", "×")

                    ' EJ73520 to EJ73524 only test that a single tb1 value is not negative. The
                    ' comparison cell always shows 0, and a negative value gets △. EJ73521 and
                    ' EJ73523 read J0023 and J0043, the same columns that EJ73504 and EJ73513
                    ' compare with tb2.
                    HJERRW(25, OUTCNT) = "EJ73520"
                    HJERRW(105, OUTCNT) = Val(rs("tb1_J0013") + 0).ToString("#,0")
                    HJERRW(105 + 80, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(105 + 160, OUTCNT) = If(rs("tb1_J0013") + 0 >= 0, "○", "△")

                    HJERRW(26, OUTCNT) = "EJ73521"
                    HJERRW(106, OUTCNT) = Val(rs("tb1_J0023") + 0).ToString("#,0")
                    HJERRW(106 + 80, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(106 + 160, OUTCNT) = If(rs("tb1_J0023") + 0 >= 0, "○", "△")

                    HJERRW(27, OUTCNT) = "EJ73522"
                    HJERRW(107, OUTCNT) = Val(rs("tb1_J0033") + 0).ToString("#,0")
                    HJERRW(107 + 80, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(107 + 160, OUTCNT) = If(rs("tb1_J0033") + 0 >= 0, "○", "△")

                    HJERRW(28, OUTCNT) = "EJ73523"
                    HJERRW(108, OUTCNT) = Val(rs("tb1_J0043") + 0).ToString("#,0")
                    HJERRW(108 + 80, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(108 + 160, OUTCNT) = If(rs("tb1_J0043") + 0 >= 0, "○", "△")

                    HJERRW(29, OUTCNT) = "EJ73524"
                    HJERRW(109, OUTCNT) = Val(rs("tb1_J0053") + 0).ToString("#,0")
                    HJERRW(109 + 80, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(109 + 160, OUTCNT) = If(rs("tb1_J0053") + 0 >= 0, "○", "△")

                    ' EJ73525 to EJ73529 require the first column of each group to be at least its
                    ' partner ending in 7. Equal values pass, while J0011 = 5 with J0017 = 6 gives
                    ' △.
                    HJERRW(30, OUTCNT) = "EJ73525"
                    HJERRW(110, OUTCNT) = Val(rs("tb1_J0011") + 0).ToString("#,0")
                    HJERRW(110 + 80, OUTCNT) = Val(rs("tb1_J0017") + 0).ToString("#,0")
                    HJERRW(110 + 160, OUTCNT) = If(rs("tb1_J0011") + 0 >= rs("tb1_J0017") + 0, "○", "△")

                    HJERRW(31, OUTCNT) = "EJ73526"
                    HJERRW(111, OUTCNT) = Val(rs("tb1_J0021") + 0).ToString("#,0")
                    HJERRW(111 + 80, OUTCNT) = Val(rs("tb1_J0027") + 0).ToString("#,0")
                    HJERRW(111 + 160, OUTCNT) = If(rs("tb1_J0021") + 0 >= rs("tb1_J0027") + 0, "○", "△")

                    HJERRW(32, OUTCNT) = "EJ73527"
                    HJERRW(112, OUTCNT) = Val(rs("tb1_J0031") + 0).ToString("#,0")
                    HJERRW(112 + 80, OUTCNT) = Val(rs("tb1_J0037") + 0).ToString("#,0")
                    HJERRW(112 + 160, OUTCNT) = If(rs("tb1_J0031") + 0 >= rs("tb1_J0037") + 0, "○", "△")

                    HJERRW(33, OUTCNT) = "EJ73528"
                    HJERRW(113, OUTCNT) = Val(rs("tb1_J0041") + 0).ToString("#,0")
                    HJERRW(113 + 80, OUTCNT) = Val(rs("tb1_J0047") + 0).ToString("#,0")
                    HJERRW(113 + 160, OUTCNT) = If(rs("tb1_J0041") + 0 >= rs("tb1_J0047") + 0, "○", "△")

                    HJERRW(34, OUTCNT) = "EJ73529"
                    HJERRW(114, OUTCNT) = Val(rs("tb1_J0051") + 0).ToString("#,0")
                    HJERRW(114 + 80, OUTCNT) = Val(rs("tb1_J0057") + 0).ToString("#,0")
                    HJERRW(114 + 160, OUTCNT) = If(rs("tb1_J0051") + 0 >= rs("tb1_J0057") + 0, "○", "△")

                    ' EJ73530 to EJ73543 return to exact equality against the tb2 figures am
                    ' through bg, taken in buf order.
                    HJERRW(35, OUTCNT) = "EJ73530"
                    HJERRW(115, OUTCNT) = Val(rs("tb1_J0081") + 0).ToString("#,0")
                    HJERRW(115 + 80, OUTCNT) = Val(am).ToString("#,0") '地域包括診療算定人数
                    HJERRW(115 + 160, OUTCNT) = If(rs("tb1_J0081") + 0 = am, "○", "×")

                    HJERRW(36, OUTCNT) = "EJ73531"
                    HJERRW(116, OUTCNT) = Val(rs("tb1_J0082") + 0).ToString("#,0")
                    HJERRW(116 + 80, OUTCNT) = Val(an).ToString("#,0") '地域包括診療延　回数
                    HJERRW(116 + 160, OUTCNT) = If(rs("tb1_J0082") + 0 = an, "○", "×")

                    HJERRW(37, OUTCNT) = "EJ73532"
                    HJERRW(117, OUTCNT) = Val(rs("tb1_J0083") + 0).ToString("#,0")
                    HJERRW(117 + 80, OUTCNT) = Val(ao).ToString("#,0") '入院医療管理算定人数
                    HJERRW(117 + 160, OUTCNT) = If(rs("tb1_J0083") + 0 = ao, "○", "×")

                    HJERRW(38, OUTCNT) = "EJ73533"
                    HJERRW(118, OUTCNT) = Val(rs("tb1_J0085") + 0).ToString("#,0")
                    HJERRW(118 + 80, OUTCNT) = Val(ap).ToString("#,0") '入院医療管理延　回数
                    HJERRW(118 + 160, OUTCNT) = If(rs("tb1_J0085") + 0 = ap, "○", "×")

                    HJERRW(39, OUTCNT) = "EJ73534"
                    HJERRW(119, OUTCNT) = Val(rs("tb1_J0086") + 0).ToString("#,0")
                    HJERRW(119 + 80, OUTCNT) = Val(aq).ToString("#,0") '栄養マネジメント加算算定人数
                    HJERRW(119 + 160, OUTCNT) = If(rs("tb1_J0086") + 0 = aq, "○", "×")

                    HJERRW(40, OUTCNT) = "EJ73535"
                    HJERRW(120, OUTCNT) = Val(rs("tb1_J0088") + 0).ToString("#,0")
                    HJERRW(120 + 80, OUTCNT) = Val(ar).ToString("#,0")
                    HJERRW(120 + 160, OUTCNT) = If(rs("tb1_J0088") + 0 = ar, "○", "×")

                    HJERRW(41, OUTCNT) = "EJ73536"
                    HJERRW(121, OUTCNT) = Val(rs("tb1_J0089") + 0).ToString("#,0")
                    HJERRW(121 + 80, OUTCNT) = Val(az).ToString("#,0") '経口移行加算延回数
                    HJERRW(121 + 160, OUTCNT) = If(rs("tb1_J0089") + 0 = az, "○", "×")
                    ' The code for slot 42 is set here, and cells 122, 202 and 282 below complete
                    ' that same check.
                    HJERRW(42, OUTCNT) = "EJ73537"

                    HJERRW(122, OUTCNT) = Val(rs("tb1_J0101") + 0).ToString("#,0")
                    HJERRW(122 + 80, OUTCNT) = Val(ba).ToString("#,0")
                    HJERRW(122 + 160, OUTCNT) = If(rs("tb1_J0101") + 0 = ba, "○", "×")

                    HJERRW(43, OUTCNT) = "EJ73538"
                    HJERRW(123, OUTCNT) = Val(rs("tb1_J0102") + 0).ToString("#,0")
                    HJERRW(123 + 80, OUTCNT) = Val(bb).ToString("#,0")
                    HJERRW(123 + 160, OUTCNT) = If(rs("tb1_J0102") + 0 = bb, "○", "×")

                    HJERRW(44, OUTCNT) = "EJ73539"
                    HJERRW(124, OUTCNT) = Val(rs("tb1_J0103") + 0).ToString("#,0")
                    HJERRW(124 + 80, OUTCNT) = Val(bc).ToString("#,0")
                    HJERRW(124 + 160, OUTCNT) = If(rs("tb1_J0103") + 0 = bc, "○", "×")

                    HJERRW(45, OUTCNT) = "EJ73540"
                    HJERRW(125, OUTCNT) = Val(rs("tb1_J0105") + 0).ToString("#,0")
                    HJERRW(125 + 80, OUTCNT) = Val(bd).ToString("#,0")
                    HJERRW(125 + 160, OUTCNT) = If(rs("tb1_J0105") + 0 = bd, "○", "×")

                    HJERRW(46, OUTCNT) = "EJ73541"
                    HJERRW(126, OUTCNT) = Val(rs("tb1_J0106") + 0).ToString("#,0")
                    HJERRW(126 + 80, OUTCNT) = Val(be).ToString("#,0")
                    HJERRW(126 + 160, OUTCNT) = If(rs("tb1_J0106") + 0 = be, "○", "×")

                    HJERRW(47, OUTCNT) = "EJ73542"
                    HJERRW(127, OUTCNT) = Val(rs("tb1_J0108") + 0).ToString("#,0")
                    HJERRW(127 + 80, OUTCNT) = Val(bf1).ToString("#,0")
                    HJERRW(127 + 160, OUTCNT) = If(rs("tb1_J0108") + 0 = bf1, "○", "×")

                    ' EJ73543 uses buf slot 30, the last one filled. Slot 31 stays "0" and is
                    ' never read.
                    HJERRW(48, OUTCNT) = "EJ73543"
                    HJERRW(128, OUTCNT) = Val(rs("tb1_J0109") + 0).ToString("#,0")
                    HJERRW(128 + 80, OUTCNT) = Val(bg).ToString("#,0")
                    HJERRW(128 + 160, OUTCNT) = If(rs("tb1_J0109") + 0 = bg, "○", "×")

                    ' For EJ73544 to EJ73548 the code is written only when both columns are
                    ' non-zero, yet the verdict is always computed and needs the first value to be
                    ' strictly greater. Two zeros therefore leave a blank code with △. VB's And
                    ' evaluates both sides.
                    HJERRW(49, OUTCNT) = If(rs("tb1_J0071") + 0 <> 0 And rs("tb1_J0072") + 0 <> 0, "EJ73544", "")
                    HJERRW(129, OUTCNT) = Val(rs("tb1_J0071") + 0).ToString("#,0")
                    HJERRW(129 + 80, OUTCNT) = Val(rs("tb1_J0072") + 0).ToString("#,0")
                    HJERRW(129 + 160, OUTCNT) = If(rs("tb1_J0071") + 0 > rs("tb1_J0072") + 0, "○", "△")

                    ' EJ73545 and EJ73547 reuse J0081/J0082 and J0101/J0102, which EJ73530,
                    ' EJ73531, EJ73537 and EJ73538 already compare with tb2.
                    HJERRW(50, OUTCNT) = If(rs("tb1_J0081") + 0 <> 0 And rs("tb1_J0082") + 0 <> 0, "EJ73545", "")
                    HJERRW(130, OUTCNT) = Val(rs("tb1_J0081") + 0).ToString("#,0")
                    HJERRW(130 + 80, OUTCNT) = Val(rs("tb1_J0082") + 0).ToString("#,0")
                    HJERRW(130 + 160, OUTCNT) = If(rs("tb1_J0081") + 0 > rs("tb1_J0082") + 0, "○", "△")

                    HJERRW(51, OUTCNT) = If(rs("tb1_J0091") + 0 <> 0 And rs("tb1_J0092") + 0 <> 0, "EJ73546", "")
                    HJERRW(131, OUTCNT) = Val(rs("tb1_J0091") + 0).ToString("#,0")
                    HJERRW(131 + 80, OUTCNT) = Val(rs("tb1_J0092") + 0).ToString("#,0")
                    HJERRW(131 + 160, OUTCNT) = If(rs("tb1_J0091") + 0 > rs("tb1_J0092") + 0, "○", "△")

                    HJERRW(52, OUTCNT) = If(rs("tb1_J0101") + 0 <> 0 And rs("tb1_J0102") + 0 <> 0, "EJ73547", "")
                    HJERRW(132, OUTCNT) = Val(rs("tb1_J0101") + 0).ToString("#,0")
                    HJERRW(132 + 80, OUTCNT) = Val(rs("tb1_J0102") + 0).ToString("#,0")
                    HJERRW(132 + 160, OUTCNT) = If(rs("tb1_J0101") + 0 > rs("tb1_J0102") + 0, "○", "△")

                    HJERRW(53, OUTCNT) = If(rs("tb1_J0111") + 0 <> 0 And rs("tb1_J0112") + 0 <> 0, "EJ73548", "")
                    HJERRW(133, OUTCNT) = Val(rs("tb1_J0111") + 0).ToString("#,0")
                    HJERRW(133 + 80, OUTCNT) = Val(rs("tb1_J0112") + 0).ToString("#,0")
                    HJERRW(133 + 160, OUTCNT) = If(rs("tb1_J0111") + 0 > rs("tb1_J0112") + 0, "○", "△")

                    ' EJ73549 checks that J0191 equals J0061 + J0121 + J0151 + J0181. With 2, 3, 1
                    ' and 4 the sum is 10, so J0191 = 10 gives ○ and 9 gives ×. The sum is written
                    ' once for display and once for the test, so both copies must change together.
                    HJERRW(54, OUTCNT) = "EJ73549"
                    HJERRW(134, OUTCNT) = Val(rs("tb1_J0191") + 0).ToString("#,0")
                    HJERRW(134 + 80, OUTCNT) = Val(rs("tb1_J0061") + rs("tb1_J0121") + rs("tb1_J0151") + rs("tb1_J0181") + 0).ToString("#,0")
                    HJERRW(134 + 160, OUTCNT) = If(rs("tb1_J0191") + 0 = rs("tb1_J0061") + rs("tb1_J0121") + rs("tb1_J0151") + rs("tb1_J0181") + 0, "○", "×")

                    ' EJ73550 applies the same sum check to the second column of each group, J0192
                    ' against J0062 + J0122 + J0152 + J0182.
                    HJERRW(55, OUTCNT) = "EJ73550"
                    HJERRW(135, OUTCNT) = Val(rs("tb1_J0192") + 0).ToString("#,0")
                    HJERRW(135 + 80, OUTCNT) = Val(rs("tb1_J0062") + rs("tb1_J0122") + rs("tb1_J0152") + rs("tb1_J0182") + 0).ToString("#,0")
                    HJERRW(135 + 160, OUTCNT) = If(rs("tb1_J0192") + 0 = rs("tb1_J0062") + rs("tb1_J0122") + rs("tb1_J0152") + rs("tb1_J0182") + 0, "○", "×")

                    ' EJ73551 to EJ73554 are non-negativity checks like EJ73520 to EJ73524,
                    ' applied to the columns ending in 3 of the later groups.
                    HJERRW(56, OUTCNT) = "EJ73551"
                    HJERRW(136, OUTCNT) = Val(rs("tb1_J0133") + 0).ToString("#,0")
                    HJERRW(136 + 80, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(136 + 160, OUTCNT) = If(rs("tb1_J0133") + 0 >= 0, "○", "△")

                    HJERRW(57, OUTCNT) = "EJ73552"
                    HJERRW(137, OUTCNT) = Val(rs("tb1_J0143") + 0).ToString("#,0")
                    HJERRW(137 + 80, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(137 + 160, OUTCNT) = If(rs("tb1_J0143") + 0 >= 0, "○", "△")

                    HJERRW(58, OUTCNT) = "EJ73553"
                    HJERRW(138, OUTCNT) = Val(rs("tb1_J0163") + 0).ToString("#,0")
                    HJERRW(138 + 80, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(138 + 160, OUTCNT) = If(rs("tb1_J0163") + 0 >= 0, "○", "△")

                    HJERRW(59, OUTCNT) = "EJ73554"
                    HJERRW(139, OUTCNT) = Val(rs("tb1_J0173") + 0).ToString("#,0")
                    HJERRW(139 + 80, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(139 + 160, OUTCNT) = If(rs("tb1_J0173") + 0 >= 0, "○", "△")

                    ' EJ73555 to EJ73558 repeat the at-least test of EJ73525 to EJ73529 for the
                    ' groups starting at J0131, J0141, J0161 and J0171.
                    HJERRW(60, OUTCNT) = "EJ73555"
                    HJERRW(140, OUTCNT) = Val(rs("tb1_J0131") + 0).ToString("#,0")
                    HJERRW(140 + 80, OUTCNT) = Val(rs("tb1_J0137") + 0).ToString("#,0")
                    HJERRW(140 + 160, OUTCNT) = If(rs("tb1_J0131") + 0 >= rs("tb1_J0137") + 0, "○", "△")

                    HJERRW(61, OUTCNT) = "EJ73556"
                    HJERRW(141, OUTCNT) = Val(rs("tb1_J0141") + 0).ToString("#,0")
                    HJERRW(141 + 80, OUTCNT) = Val(rs("tb1_J0147") + 0).ToString("#,0")
                    HJERRW(141 + 160, OUTCNT) = If(rs("tb1_J0141") + 0 >= rs("tb1_J0147") + 0, "○", "△")

                    HJERRW(62, OUTCNT) = "EJ73557"
                    HJERRW(142, OUTCNT) = Val(rs("tb1_J0161") + 0).ToString("#,0")
                    HJERRW(142 + 80, OUTCNT) = Val(rs("tb1_J0167") + 0).ToString("#,0")
                    HJERRW(142 + 160, OUTCNT) = If(rs("tb1_J0161") + 0 >= rs("tb1_J0167") + 0, "○", "△")

                    HJERRW(63, OUTCNT) = "EJ73558"
                    HJERRW(143, OUTCNT) = Val(rs("tb1_J0171") + 0).ToString("#,0")
                    HJERRW(143 + 80, OUTCNT) = Val(rs("tb1_J0177") + 0).ToString("#,0")
                    HJERRW(143 + 160, OUTCNT) = If(rs("tb1_J0171") + 0 >= rs("tb1_J0177") + 0, "○", "△")

                    'J列
                    HJERRW(72, OUTCNT) = If(rs("tb1_J0011") <> 0, "EJ73567", "")
                    ' Each ratio passes when it is at least 0.7 and below 0.9. Because the ratio
                    ' is already rounded to two decimals, "below 0.9" is the same as the displayed
                    ' upper bound 0.89. A ratio of 0.78 gives ○, while 0.90 or 0.69 gives △. With
                    ' a zero denominator the code cell is blank but the ratio is 0, so the verdict
                    ' is still △.
                    HJERRW(152, OUTCNT) = Val(ratioH + 0).ToString("#,0.00")
                    HJERRW(152 + 80, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(152 + 160, OUTCNT) = If(ratioH + 0 >= 0.7 And ratioH + 0 < 0.9, "○", "△")

                    HJERRW(73, OUTCNT) = If(rs("tb1_J0021") <> 0, "EJ73568", "")
                    HJERRW(153, OUTCNT) = Val(ratioI + 0).ToString("#,0.00")
                    HJERRW(153 + 80, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(153 + 160, OUTCNT) = If(ratioI + 0 >= 0.7 And ratioI + 0 < 0.9, "○", "△")

                    HJERRW(74, OUTCNT) = If(rs("tb1_J0031") <> 0, "EJ73569", "")
                    HJERRW(154, OUTCNT) = Val(ratioJ + 0).ToString("#,0.00")
                    HJERRW(154 + 80, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(154 + 160, OUTCNT) = If(ratioJ + 0 >= 0.7 And ratioJ + 0 < 0.9, "○", "△")

                    HJERRW(75, OUTCNT) = If(rs("tb1_J0041") <> 0, "EJ73570", "")
                    HJERRW(155, OUTCNT) = Val(ratioK + 0).ToString("#,0.00")
                    HJERRW(155 + 80, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(155 + 160, OUTCNT) = If(ratioK + 0 >= 0.7 And ratioK + 0 < 0.9, "○", "△")

                    HJERRW(76, OUTCNT) = If(rs("tb1_J0051") <> 0, "EJ73571", "")
                    HJERRW(156, OUTCNT) = Val(ratioL + 0).ToString("#,0.00")
                    HJERRW(156 + 80, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(156 + 160, OUTCNT) = If(ratioL + 0 >= 0.7 And ratioL + 0 < 0.9, "○", "△")

                    ' Slots 77 to 81, with cells 157 to 161, 237 to 241 and 317 to 321, are all
                    ' blanked, so EJ73572 to EJ73576 produce no entries.
                    HJERRW(77, OUTCNT) = ""
                    HJERRW(157, OUTCNT) = ""
                    HJERRW(157 + 80, OUTCNT) = ""
                    HJERRW(157 + 160, OUTCNT) = ""

                    HJERRW(78, OUTCNT) = ""
                    HJERRW(158, OUTCNT) = ""
                    HJERRW(158 + 80, OUTCNT) = ""
                    HJERRW(158 + 160, OUTCNT) = ""

                    HJERRW(79, OUTCNT) = ""
                    HJERRW(159, OUTCNT) = ""
                    HJERRW(159 + 80, OUTCNT) = ""
                    HJERRW(159 + 160, OUTCNT) = ""

                    HJERRW(80, OUTCNT) = ""
                    HJERRW(160, OUTCNT) = ""
                    HJERRW(160 + 80, OUTCNT) = ""
                    HJERRW(160 + 160, OUTCNT) = ""

                    HJERRW(81, OUTCNT) = ""
                    HJERRW(161, OUTCNT) = ""
                    HJERRW(161 + 80, OUTCNT) = ""
                    HJERRW(161 + 160, OUTCNT) = ""

                    ' The last four range checks apply the same 0.70 to 0.89 window to
                    ' J0132/J0131, J0142/J0141, J0162/J0161 and J0172/J0171.
                    HJERRW(82, OUTCNT) = If(rs("tb1_J0131") <> 0, "EJ73577", "")
                    HJERRW(162, OUTCNT) = Val(ratioAH + 0).ToString("#,0.00")
                    HJERRW(162 + 80, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(162 + 160, OUTCNT) = If(ratioAH + 0 >= 0.7 And ratioAH + 0 < 0.9, "○", "△")

                    HJERRW(83, OUTCNT) = If(rs("tb1_J0141") <> 0, "EJ73578", "")
                    HJERRW(163, OUTCNT) = Val(ratioAI + 0).ToString("#,0.00")
                    HJERRW(163 + 80, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(163 + 160, OUTCNT) = If(ratioAI + 0 >= 0.7 And ratioAI + 0 < 0.9, "○", "△")

                    HJERRW(84, OUTCNT) = If(rs("tb1_J0161") <> 0, "EJ73579", "")
                    HJERRW(164, OUTCNT) = Val(ratioAK + 0).ToString("#,0.00")
                    HJERRW(164 + 80, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(164 + 160, OUTCNT) = If(ratioAK + 0 >= 0.7 And ratioAK + 0 < 0.9, "○", "△")

                    ' This is the last check written for a row. The remaining cells of the column
                    ' keep whatever ReDim Preserve gave them.
                    HJERRW(85, OUTCNT) = If(rs("tb1_J0171") <> 0, "EJ73580", "")
                    HJERRW(165, OUTCNT) = Val(ratioAL + 0).ToString("#,0.00")
                    HJERRW(165 + 80, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(165 + 160, OUTCNT) = If(ratioAL + 0 >= 0.7 And ratioAL + 0 < 0.9, "○", "△")
                End While
            End If

            ' On the normal path the reader is disposed and cleared here, so the Finally block
            ' does not dispose it a second time.
            rs.Dispose() : rs = Nothing

        Catch ex As Exception
            ' The error is rethrown with the method name in front of its message, and the original
            ' is kept as the inner exception, so callers can still reach the database or
            ' conversion error behind it.
            Throw New Exception("J07035CHK " & ex.Message, ex)
        Finally
            ' This covers the failure path. If the query or a row conversion throws, an opened
            ' reader is still disposed here.
            If rs IsNot Nothing Then rs.Dispose()
        End Try
        ' This line is reached only when no exception occurred. HJERRW and OUTCNT then hold one
        ' new column per row read, or no new column when the query returned no rows.
        Return True
    End Function

End Class
