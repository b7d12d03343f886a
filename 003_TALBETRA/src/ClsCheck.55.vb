' Runs one consistency check over a yearly report table and writes one result row per matching
' record into the HJERRW array. A single SQL query reads the main table tb1 and left-joins five
' related tables on NENDO, TCD and HCD. Each row is then handled in three steps: nullable joined
' values go into the string buffer sFORMAT, ratios and reference figures go into the Decimal
' buffer wk_rate, and each check writes a code, a recorded value, a comparison value and a mark
' into HJERRW. HJERRW and the write counter OUTCNT are not local to this function. Each row grows
' the array by one, so successive calls add rows after the earlier ones.
Imports System
Imports System.Data.Odbc
Imports System.Linq
Imports System.Web

Partial Public Class ClsCheck
    ''' <summary>
    ''' Builds and runs the query, then fills one HJERRW row per result row. When g選択 is 0, only the
    ''' single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is read. When it is 1, every HCD whose SEL flag in 保険者マスタ equals
    ''' 1 is read. Any other value matches no rows. The function returns True whenever it finishes
    ''' without an exception, even if no rows matched. Any failure is rethrown with the function
    ''' name in front of the message.
    ''' </summary>
    Public Function J07031CHK(ByVal g選択 As Integer) As Boolean

        ' Declared outside the Try so the Finally block can still see and dispose a reader that
        ' was opened before an exception.
        Dim MyDR As OdbcDataReader = Nothing
        Dim sqlstr As String = ""

        ' The SELECT list is built by concatenation, and every column gets an alias with a table
        ' prefix such as tb1_ or tb2_. The loop below reads each value by that alias, so renaming
        ' or removing an alias here means changing every MyDR("...") read that uses it.
        sqlstr = "SELECT "

        ' These tb1 columns hold the recorded figures that each check tests. They are read
        ' directly from the reader below, with no null test.
        sqlstr += " tb1.NENDO As tb1_NENDO"
        sqlstr += ", tb1.TUKI As tb1_TUKI"
        sqlstr += ", tb1.TCD As tb1_TCD"
        sqlstr += ", tb1.HCD As tb1_HCD"
        sqlstr += ", tb1.J0001 As tb1_J0001"
        sqlstr += ", tb1.J0011 As tb1_J0011"
        sqlstr += ", tb1.J0012 As tb1_J0012"
        sqlstr += ", tb1.J0013 As tb1_J0013"
        sqlstr += ", tb1.J0017 As tb1_J0017"
        sqlstr += ", tb1.J0021 As tb1_J0021"
        sqlstr += ", tb1.J0022 As tb1_J0022"
        sqlstr += ", tb1.J0023 As tb1_J0023"
        sqlstr += ", tb1.J0025 As tb1_J0025"
        sqlstr += ", tb1.J0026 As tb1_J0026"
        sqlstr += ", tb1.J0027 As tb1_J0027"
        sqlstr += ", tb1.J0028 As tb1_J0028"
        sqlstr += ", tb1.J0029 As tb1_J0029"
        sqlstr += ", tb1.J0031 As tb1_J0031"
        sqlstr += ", tb1.J0032 As tb1_J0032"
        sqlstr += ", tb1.J0033 As tb1_J0033"
        sqlstr += ", tb1.J0037 As tb1_J0037"
        sqlstr += ", tb1.J0041 As tb1_J0041"
        sqlstr += ", tb1.J0042 As tb1_J0042"
        sqlstr += ", tb1.J0043 As tb1_J0043"
        sqlstr += ", tb1.J0045 As tb1_J0045"
        sqlstr += ", tb1.J0046 As tb1_J0046"
        sqlstr += ", tb1.J0047 As tb1_J0047"
        sqlstr += ", tb1.J0048 As tb1_J0048"
        sqlstr += ", tb1.J0049 As tb1_J0049"
        sqlstr += ", tb1.J0051 As tb1_J0051"
        sqlstr += ", tb1.J0052 As tb1_J0052"
        sqlstr += ", tb1.J0053 As tb1_J0053"
        sqlstr += ", tb1.J0057 As tb1_J0057"
        sqlstr += ", tb1.J0061 As tb1_J0061"
        sqlstr += ", tb1.J0062 As tb1_J0062"
        sqlstr += ", tb1.J0071 As tb1_J0071"
        sqlstr += ", tb1.J0072 As tb1_J0072"
        sqlstr += ", tb1.J0081 As tb1_J0081"
        sqlstr += ", tb1.J0082 As tb1_J0082"
        sqlstr += ", tb1.J0083 As tb1_J0083"
        sqlstr += ", tb1.J0085 As tb1_J0085"
        sqlstr += ", tb1.J0086 As tb1_J0086"
        sqlstr += ", tb1.J0088 As tb1_J0088"
        sqlstr += ", tb1.J0089 As tb1_J0089"
        sqlstr += ", tb1.J0091 As tb1_J0091"
        sqlstr += ", tb1.J0092 As tb1_J0092"
        sqlstr += ", tb1.J0101 As tb1_J0101"
        sqlstr += ", tb1.J0102 As tb1_J0102"
        sqlstr += ", tb1.J0103 As tb1_J0103"
        sqlstr += ", tb1.J0105 As tb1_J0105"
        sqlstr += ", tb1.J0106 As tb1_J0106"
        sqlstr += ", tb1.J0108 As tb1_J0108"
        sqlstr += ", tb1.J0109 As tb1_J0109"
        sqlstr += ", tb1.J0111 As tb1_J0111"
        sqlstr += ", tb1.J0112 As tb1_J0112"
        sqlstr += ", tb1.J0121 As tb1_J0121"
        sqlstr += ", tb1.J0122 As tb1_J0122"
        sqlstr += ", tb1.J0131 As tb1_J0131"
        sqlstr += ", tb1.J0132 As tb1_J0132"
        sqlstr += ", tb1.J0133 As tb1_J0133"
        sqlstr += ", tb1.J0137 As tb1_J0137"
        sqlstr += ", tb1.J0141 As tb1_J0141"
        sqlstr += ", tb1.J0142 As tb1_J0142"
        sqlstr += ", tb1.J0143 As tb1_J0143"
        sqlstr += ", tb1.J0147 As tb1_J0147"
        sqlstr += ", tb1.J0151 As tb1_J0151"
        sqlstr += ", tb1.J0152 As tb1_J0152"
        sqlstr += ", tb1.J0161 As tb1_J0161"
        sqlstr += ", tb1.J0162 As tb1_J0162"
        sqlstr += ", tb1.J0163 As tb1_J0163"
        sqlstr += ", tb1.J0167 As tb1_J0167"
        sqlstr += ", tb1.J0171 As tb1_J0171"
        sqlstr += ", tb1.J0172 As tb1_J0172"
        sqlstr += ", tb1.J0173 As tb1_J0173"
        sqlstr += ", tb1.J0177 As tb1_J0177"
        sqlstr += ", tb1.J0181 As tb1_J0181"
        sqlstr += ", tb1.J0182 As tb1_J0182"
        sqlstr += ", tb1.J0191 As tb1_J0191"
        sqlstr += ", tb1.J0192 As tb1_J0192"

        ' The tb2 columns are copied in this order into sFORMAT(0) through sFORMAT(30), and then
        ' into wk_rate(9) through wk_rate(39). Adding or moving a column here shifts every later
        ' index.
        sqlstr += ", tb2.J0151 As tb2_J0151"
        sqlstr += ", tb2.J1501 As tb2_J1501"
        sqlstr += ", tb2.J1502 As tb2_J1502"
        sqlstr += ", tb2.J1503 As tb2_J1503"
        sqlstr += ", tb2.J1504 As tb2_J1504"
        sqlstr += ", tb2.J1505 As tb2_J1505"
        sqlstr += ", tb2.J1506 As tb2_J1506"
        sqlstr += ", tb2.J1508 As tb2_J1508"
        sqlstr += ", tb2.J1509 As tb2_J1509"
        sqlstr += ", tb2.J2501 As tb2_J2501"
        sqlstr += ", tb2.J2502 As tb2_J2502"
        sqlstr += ", tb2.J2503 As tb2_J2503"
        sqlstr += ", tb2.J2504 As tb2_J2504"
        sqlstr += ", tb2.J2505 As tb2_J2505"
        sqlstr += ", tb2.J2506 As tb2_J2506"
        sqlstr += ", tb2.J2508 As tb2_J2508"
        sqlstr += ", tb2.J2509 As tb2_J2509"
        sqlstr += ", tb2.J3501 As tb2_J3501"
        sqlstr += ", tb2.J3502 As tb2_J3502"
        sqlstr += ", tb2.J3503 As tb2_J3503"
        sqlstr += ", tb2.J3504 As tb2_J3504"
        sqlstr += ", tb2.J3505 As tb2_J3505"
        sqlstr += ", tb2.J3508 As tb2_J3508"
        sqlstr += ", tb2.J3509 As tb2_J3509"
        sqlstr += ", tb2.J4501 As tb2_J4501"
        sqlstr += ", tb2.J4502 As tb2_J4502"
        sqlstr += ", tb2.J4503 As tb2_J4503"
        sqlstr += ", tb2.J4504 As tb2_J4504"
        sqlstr += ", tb2.J4505 As tb2_J4505"
        sqlstr += ", tb2.J4508 As tb2_J4508"
        sqlstr += ", tb2.J4509 As tb2_J4509"

        ' Net figures are computed in SQL. For example, J3012=500, J3022=100, J5012=200 and
        ' J5022=50 give (500-100)-(200-50)=250. If tb3 has no row for the key, every operand is
        ' NULL and so is the result, and the matching sFORMAT slot then stays "0".
        sqlstr += ", (tb3.J3012-tb3.J3022)-(tb3.J5012-tb3.J5022) As tb3_J3012W"
        sqlstr += ", (tb3.J3022+tb3.J3032)-(tb3.J5022+tb3.J5032) As tb3_J3022W"
        sqlstr += ", (tb3.J3062+tb3.J3082)-(tb3.J5062+tb3.J5082) As tb3_J3062W"

        ' These follow the same pattern as the tb3 figures. They fill sFORMAT(32), sFORMAT(37) and
        ' sFORMAT(39), and then wk_rate(41), wk_rate(45) and wk_rate(47), which are the amounts
        ' subtracted for HCD values 300 to 887.
        sqlstr += ", (tb4.J0403-tb4.J0413)-(tb4.J1003-tb4.J1013) As tb4_J0403W"
        sqlstr += ", (tb4.J0413+tb4.J0423)-(tb4.J1013+tb4.J1023) As tb4_J0413W"
        sqlstr += ", (tb4.J0453+tb4.J0473)-(tb4.J1053+tb4.J1073) As tb4_J0453W"
        ' This single value goes to sFORMAT(33) and then to wk_rate(43). It is subtracted from
        ' wk_rate(42) in check EJ73162.
        sqlstr += ", tb4.J0729 As tb4_J0729"

        ' The nine tb5 columns are summed in SQL into one figure, which is stored in sFORMAT(34).
        ' Under SQL rules a NULL in any one of them makes the whole sum NULL, and the slot then
        ' keeps "0".
        sqlstr += ", tb5.J0017+tb5.J0027+tb5.J0037+tb5.J0047+tb5.J0057+tb5.J0137+tb5.J0147+tb5.J0167+tb5.J0177 As tb5_J0017W"

        ' This value goes to sFORMAT(35) and then to wk_rate(42), the reference figure for checks
        ' EJ73161 and EJ73162.
        sqlstr += ", tb6.J3019 As tb6_J3019"

        ' tb1 drives the result. The LEFT JOINs keep every tb1 row even when a related table has
        ' no row for the same key, in which case that table's columns come back as NULL.
        sqlstr += " FROM JISY0813 As tb1 "
        sqlstr += " LEFT JOIN JISY08F32 As tb2"
        ' All five joins use the same three-part key. If a joined table held two rows for one key,
        ' the tb1 row would come back twice and produce two HJERRW rows.
        sqlstr += " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"
        sqlstr += " LEFT JOIN JISNC11 As tb3"
        sqlstr += " ON(tb3.NENDO=tb1.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD)"
        sqlstr += " LEFT JOIN JISKT223 As tb4"
        sqlstr += " ON(tb4.NENDO=tb1.NENDO AND tb4.TCD=tb1.TCD AND tb4.HCD=tb1.HCD)"
        sqlstr += " LEFT JOIN JISY08A As tb5"
        sqlstr += " ON(tb5.NENDO=tb1.NENDO AND tb5.TCD=tb1.TCD AND tb5.HCD=tb1.HCD)"
        sqlstr += " LEFT JOIN JISNC12 As tb6"
        sqlstr += " ON(tb6.NENDO=tb1.NENDO AND tb6.TCD=tb1.TCD AND tb6.HCD=tb1.HCD)"

        ' In SQL, AND binds tighter than OR, so the filter reads as (HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ AND g選択 =
        ' 0) OR (SEL = 1 AND g選択 = 1). g選択 is written into the text as a literal, so exactly one
        ' branch can be true. Single quotes in gﾈﾝﾄﾞ are doubled so the year stays inside its
        ' string literal. The HCD range 001 to 887 matches the two bands, 1 to 299 and 300 to 887,
        ' that later checks test.
        sqlstr += " where tb1.NENDO='" & Replace(gﾈﾝﾄﾞ, "'", "''") & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 001 AND 887 "

        ' The result starts as False and is set to True only by the last line, after the Try block
        ' completes without an exception.
        J07031CHK = False

        Try
            ' ExecuteSql2 returns the open reader. Any failure here is caught below and rethrown
            ' with this function's name added.
            MyDR = dbj.ExecuteSql2(sqlstr)
            If MyDR.HasRows Then
                ' Set to a fresh 45-element array for each row inside the loop.
                Dim sFORMAT() As String
                ' Holds 48 working figures (indices 0 to 47) and is reused across rows. Every
                ' element is reassigned for each row before any check reads it, so no figure
                ' carries over from the previous record.
                Dim wk_rate(47) As Decimal

                While MyDR.Read

                    Dim TNENDO As Date = MyDR("tb1_NENDO")
                    ' Each row gets a new buffer with every slot set to "0". A NULL column in this
                    ' row therefore yields 0 rather than the value left by the previous row.
                    ReDim sFORMAT(44)

                    For sI As Integer = 0 To 44
                        sFORMAT(sI) = "0"
                    Next

                    'データをセットする
                    If MyDR.HasRows Then

                        'A欄
                        '事業所数
                        If IsDBNull(MyDR("tb2_J0151")) = False Then
                            ' Every sFORMAT slot follows the same pattern: the column is copied
                            ' only when it is not NULL, so a missing tb2 row leaves "0". Slot
                            ' numbers follow the SELECT order, with the single count in slot 0 and
                            ' then eight columns per group.
                            sFORMAT(0) = MyDR("tb2_J0151")
                        End If
                        '被保険者数
                        If IsDBNull(MyDR("tb2_J1501")) = False Then
                            ' Slots 1 to 8 take the first tb2 group, columns J1501 to J1509 (there
                            ' is no J1507). They later become wk_rate(10) to wk_rate(17).
                            sFORMAT(1) = MyDR("tb2_J1501")
                        End If
                        If IsDBNull(MyDR("tb2_J1502")) = False Then
                            sFORMAT(2) = MyDR("tb2_J1502")
                        End If
                        If IsDBNull(MyDR("tb2_J1503")) = False Then
                            sFORMAT(3) = MyDR("tb2_J1503")
                        End If
                        If IsDBNull(MyDR("tb2_J1504")) = False Then
                            sFORMAT(4) = MyDR("tb2_J1504")
                        End If
                        If IsDBNull(MyDR("tb2_J1505")) = False Then
                            sFORMAT(5) = MyDR("tb2_J1505")
                        End If
                        If IsDBNull(MyDR("tb2_J1506")) = False Then
                            sFORMAT(6) = MyDR("tb2_J1506")
                        End If
                        If IsDBNull(MyDR("tb2_J1508")) = False Then
                            sFORMAT(7) = MyDR("tb2_J1508")
                        End If
                        If IsDBNull(MyDR("tb2_J1509")) = False Then
                            sFORMAT(8) = MyDR("tb2_J1509")
                        End If
                        '入院
                        If IsDBNull(MyDR("tb2_J2501")) = False Then
                            ' Slots 9 to 16 take the J25xx group and become wk_rate(18) to
                            ' wk_rate(25).
                            sFORMAT(9) = MyDR("tb2_J2501")
                        End If
                        If IsDBNull(MyDR("tb2_J2502")) = False Then
                            sFORMAT(10) = MyDR("tb2_J2502")
                        End If
                        If IsDBNull(MyDR("tb2_J2503")) = False Then
                            sFORMAT(11) = MyDR("tb2_J2503")
                        End If
                        If IsDBNull(MyDR("tb2_J2504")) = False Then
                            sFORMAT(12) = MyDR("tb2_J2504")
                        End If
                        If IsDBNull(MyDR("tb2_J2505")) = False Then
                            sFORMAT(13) = MyDR("tb2_J2505")
                        End If
                        If IsDBNull(MyDR("tb2_J2506")) = False Then
                            sFORMAT(14) = MyDR("tb2_J2506")
                        End If
                        If IsDBNull(MyDR("tb2_J2508")) = False Then
                            sFORMAT(15) = MyDR("tb2_J2508")
                        End If
                        If IsDBNull(MyDR("tb2_J2509")) = False Then
                            sFORMAT(16) = MyDR("tb2_J2509")
                        End If
                        '歯科 
                        If IsDBNull(MyDR("tb2_J3501")) = False Then
                            ' Slots 17 to 23 take the J35xx group and become wk_rate(26) to
                            ' wk_rate(32). This group has no J3506, so it has seven slots instead
                            ' of eight.
                            sFORMAT(17) = MyDR("tb2_J3501")
                        End If
                        If IsDBNull(MyDR("tb2_J3502")) = False Then
                            sFORMAT(18) = MyDR("tb2_J3502")
                        End If
                        If IsDBNull(MyDR("tb2_J3503")) = False Then
                            sFORMAT(19) = MyDR("tb2_J3503")
                        End If
                        If IsDBNull(MyDR("tb2_J3504")) = False Then
                            sFORMAT(20) = MyDR("tb2_J3504")
                        End If
                        If IsDBNull(MyDR("tb2_J3505")) = False Then
                            sFORMAT(21) = MyDR("tb2_J3505")
                        End If
                        If IsDBNull(MyDR("tb2_J3508")) = False Then
                            sFORMAT(22) = MyDR("tb2_J3508")
                        End If
                        If IsDBNull(MyDR("tb2_J3509")) = False Then
                            sFORMAT(23) = MyDR("tb2_J3509")
                        End If

                        '食事 
                        If IsDBNull(MyDR("tb2_J4501")) = False Then
                            ' Slots 24 to 30 take the J45xx group and become wk_rate(33) to
                            ' wk_rate(39).
                            sFORMAT(24) = MyDR("tb2_J4501")
                        End If
                        If IsDBNull(MyDR("tb2_J4502")) = False Then
                            sFORMAT(25) = MyDR("tb2_J4502")
                        End If
                        If IsDBNull(MyDR("tb2_J4503")) = False Then
                            sFORMAT(26) = MyDR("tb2_J4503")
                        End If
                        If IsDBNull(MyDR("tb2_J4504")) = False Then
                            sFORMAT(27) = MyDR("tb2_J4504")
                        End If
                        If IsDBNull(MyDR("tb2_J4505")) = False Then
                            sFORMAT(28) = MyDR("tb2_J4505")
                        End If
                        If IsDBNull(MyDR("tb2_J4508")) = False Then
                            sFORMAT(29) = MyDR("tb2_J4508")
                        End If
                        If IsDBNull(MyDR("tb2_J4509")) = False Then
                            sFORMAT(30) = MyDR("tb2_J4509")
                        End If

                        '訪看
                        If IsDBNull(MyDR("tb3_J3012W")) = False Then
                            ' The net tb3 figure goes to slot 31 and then to wk_rate(40), the
                            ' reference amount for the EJ73159 and EJ73160 pair.
                            sFORMAT(31) = MyDR("tb3_J3012W")
                        End If

                        '健診
                        If IsDBNull(MyDR("tb4_J0403W")) = False Then
                            ' The net tb4 figure goes to slot 32 and then to wk_rate(41). It is
                            ' subtracted only in the check for HCD 300 to 887.
                            sFORMAT(32) = MyDR("tb4_J0403W")
                        End If

                        '総括表　数字10
                        If IsDBNull(MyDR("tb4_J0729")) = False Then
                            ' Slot 33 is read into wk_rate(43), not wk_rate(42), because the
                            ' mapping below reverses slots 33 and 35.
                            sFORMAT(33) = MyDR("tb4_J0729")
                        End If

                        '(4) 加算等の状況
                        'B
                        If IsDBNull(MyDR("tb5_J0017W")) = False Then
                            ' Slot 34 is never converted into wk_rate. It is added as a string
                            ' directly inside the expressions for EJ73161 and EJ73162.
                            sFORMAT(34) = MyDR("tb5_J0017W")
                        End If

                        '総括表　数字13
                        If IsDBNull(MyDR("tb6_J3019")) = False Then
                            ' Slot 35 is read into wk_rate(42), the reference figure for EJ73161
                            ' and EJ73162.
                            sFORMAT(35) = MyDR("tb6_J3019")
                        End If

                        '訪看
                        If IsDBNull(MyDR("tb3_J3022W")) = False Then
                            ' Slots 36 and 38 hold tb3 figures and slots 37 and 39 hold the
                            ' matching tb4 figures. They feed the EJ73163/EJ73164 and
                            ' EJ73165/EJ73166 pairs.
                            sFORMAT(36) = MyDR("tb3_J3022W")
                        End If

                        '健診
                        If IsDBNull(MyDR("tb4_J0413W")) = False Then
                            sFORMAT(37) = MyDR("tb4_J0413W")
                        End If

                        '訪看
                        If IsDBNull(MyDR("tb3_J3062W")) = False Then
                            sFORMAT(38) = MyDR("tb3_J3062W")
                        End If

                        '健診
                        If IsDBNull(MyDR("tb4_J0453W")) = False Then
                            sFORMAT(39) = MyDR("tb4_J0453W")
                        End If

                    End If


                    ' Each ratio is the second column divided by the first, rounded to two places
                    ' with banker's rounding, or 0 when the divisor is 0 so that no division by
                    ' zero occurs. For example, J0012=5 and J0011=8 give 0.625, which rounds to
                    ' the even digit and becomes 0.62.
                    wk_rate(0) = If(MyDR("tb1_J0011") <> 0, Math.Round(MyDR("tb1_J0012") / MyDR("tb1_J0011"), 2, MidpointRounding.ToEven), 0)
                    wk_rate(1) = If(MyDR("tb1_J0021") <> 0, Math.Round(MyDR("tb1_J0022") / MyDR("tb1_J0021"), 2, MidpointRounding.ToEven), 0)
                    wk_rate(2) = If(MyDR("tb1_J0031") <> 0, Math.Round(MyDR("tb1_J0032") / MyDR("tb1_J0031"), 2, MidpointRounding.ToEven), 0)
                    wk_rate(3) = If(MyDR("tb1_J0041") <> 0, Math.Round(MyDR("tb1_J0042") / MyDR("tb1_J0041"), 2, MidpointRounding.ToEven), 0)
                    wk_rate(4) = If(MyDR("tb1_J0051") <> 0, Math.Round(MyDR("tb1_J0052") / MyDR("tb1_J0051"), 2, MidpointRounding.ToEven), 0)

                    ' These are the same ratios for the J013x and J014x column pairs. They feed
                    ' checks EJ73177 and EJ73178.
                    wk_rate(5) = If(MyDR("tb1_J0131") <> 0, Math.Round(MyDR("tb1_J0132") / MyDR("tb1_J0131"), 2, MidpointRounding.ToEven), 0)
                    wk_rate(6) = If(MyDR("tb1_J0141") <> 0, Math.Round(MyDR("tb1_J0142") / MyDR("tb1_J0141"), 2, MidpointRounding.ToEven), 0)

                    ' These are the same ratios for the J016x and J017x column pairs. They feed
                    ' checks EJ73179 and EJ73180.
                    wk_rate(7) = If(MyDR("tb1_J0161") <> 0, Math.Round(MyDR("tb1_J0162") / MyDR("tb1_J0161"), 2, MidpointRounding.ToEven), 0)
                    wk_rate(8) = If(MyDR("tb1_J0171") <> 0, Math.Round(MyDR("tb1_J0172") / MyDR("tb1_J0171"), 2, MidpointRounding.ToEven), 0)

                    ' Val turns each buffered string back into a number, so a "0" left in place of
                    ' a NULL becomes 0. wk_rate(9 + n) takes sFORMAT(n) for n from 0 to 30.
                    wk_rate(9) = Val(sFORMAT(0))
                    wk_rate(10) = Val(sFORMAT(1))
                    wk_rate(11) = Val(sFORMAT(2))
                    wk_rate(12) = Val(sFORMAT(3))
                    wk_rate(13) = Val(sFORMAT(4))
                    wk_rate(14) = Val(sFORMAT(5))
                    wk_rate(15) = Val(sFORMAT(6))
                    wk_rate(16) = Val(sFORMAT(7))
                    wk_rate(17) = Val(sFORMAT(8))
                    wk_rate(18) = Val(sFORMAT(9))
                    wk_rate(19) = Val(sFORMAT(10))
                    wk_rate(20) = Val(sFORMAT(11))
                    wk_rate(21) = Val(sFORMAT(12))
                    wk_rate(22) = Val(sFORMAT(13))
                    wk_rate(23) = Val(sFORMAT(14))
                    wk_rate(24) = Val(sFORMAT(15))
                    wk_rate(25) = Val(sFORMAT(16))
                    wk_rate(26) = Val(sFORMAT(17))
                    wk_rate(27) = Val(sFORMAT(18))
                    wk_rate(28) = Val(sFORMAT(19))
                    wk_rate(29) = Val(sFORMAT(20))
                    wk_rate(30) = Val(sFORMAT(21))
                    wk_rate(31) = Val(sFORMAT(22))
                    wk_rate(32) = Val(sFORMAT(23))
                    wk_rate(33) = Val(sFORMAT(24))
                    wk_rate(34) = Val(sFORMAT(25))
                    wk_rate(35) = Val(sFORMAT(26))
                    wk_rate(36) = Val(sFORMAT(27))
                    wk_rate(37) = Val(sFORMAT(28))
                    wk_rate(38) = Val(sFORMAT(29))
                    wk_rate(39) = Val(sFORMAT(30))

                    ' These hold the tb3 and tb4 net figures, 40 from slot 31 and 41 from slot 32.
                    ' wk_rate(40) minus wk_rate(41) is the reference amount for HCD 300 to 887.
                    wk_rate(40) = Val(sFORMAT(31))
                    wk_rate(41) = Val(sFORMAT(32))

                    ' The order is reversed on purpose: 42 takes slot 35 (tb6) and 43 takes slot
                    ' 33 (tb4 J0729). Checks EJ73161 and EJ73162 rely on 42 as the amount and 43
                    ' as the amount subtracted.
                    wk_rate(42) = Val(sFORMAT(35))
                    wk_rate(43) = Val(sFORMAT(33))

                    ' These hold the tb3 and tb4 pairs: 44 and 45 for the J3022/J0413 figures, and
                    ' 46 and 47 for the J3062/J0453 figures. In each pair the second is subtracted
                    ' in the check for HCD 300 to 887.
                    wk_rate(44) = Val(sFORMAT(36))
                    wk_rate(45) = Val(sFORMAT(37))
                    wk_rate(46) = Val(sFORMAT(38))
                    wk_rate(47) = Val(sFORMAT(39))

                    'EUC用シート
                    OUTCNT = OUTCNT + 1

                    '次のRECORDの枠を空ける
                    ReDim Preserve HJERRW(400, OUTCNT)

                    ' OUTCNT has already been increased and HJERRW enlarged. Only the last
                    ' dimension is enlarged, so earlier rows are kept. This row's data goes at
                    ' second index OUTCNT. Slots 0 to 3 hold the record key: NENDO, TUKI, TCD and
                    ' HCD.
                    HJERRW(0, OUTCNT) = MyDR("tb1_NENDO")
                    ' TUKI is the only key column that may be NULL. In that case an empty string
                    ' is stored, so the slot always holds a value.
                    If IsDBNull(MyDR("tb1_TUKI")) = False Then
                        HJERRW(1, OUTCNT) = MyDR("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = MyDR("tb1_TCD")
                    HJERRW(3, OUTCNT) = MyDR("tb1_HCD")

                    '2016/09/26　帳票種類
                    HJERRW(4, OUTCNT) = 352
                    ' Slots 4 and 5 hold the same form number and label text on every row this
                    ' function writes.
                    HJERRW(5, OUTCNT) = "様式第７－３（その１）"

                    ' Each check uses four slots, 80 apart, for k from 6 to 85: the check code at
                    ' k, the recorded tb1 value at k+80, the comparison value at k+160 and the
                    ' mark at k+240. For EJ73101 these are slots 6, 86, 166 and 246.
                    HJERRW(6, OUTCNT) = "EJ73101"
                    ' Only this value is shown with eight decimals. The mark is ○ when J0001
                    ' equals the tb2 count from wk_rate(9), and × otherwise.
                    HJERRW(86, OUTCNT) = Val(MyDR("tb1_J0001") + 0).ToString("#,0.00000000")
                    HJERRW(166, OUTCNT) = Val(wk_rate(9)).ToString("#,0.00000000")
                    HJERRW(246, OUTCNT) = If(MyDR("tb1_J0001") + 0 = wk_rate(9), "○", "×")
                    HJERRW(7, OUTCNT) = "EJ73102"
                    ' Checks EJ73102 to EJ73119 test equality: each tb1 column must match the tb2
                    ' figure at the same position, starting at wk_rate(10). A mismatch gives ×.
                    HJERRW(87, OUTCNT) = Val(MyDR("tb1_J0021") + 0).ToString("#,0")
                    HJERRW(167, OUTCNT) = Val(wk_rate(10)).ToString("#,0")
                    HJERRW(247, OUTCNT) = If(MyDR("tb1_J0021") + 0 = wk_rate(10), "○", "×")
                    HJERRW(8, OUTCNT) = "EJ73103"
                    HJERRW(88, OUTCNT) = Val(MyDR("tb1_J0022") + 0).ToString("#,0")
                    HJERRW(168, OUTCNT) = Val(wk_rate(11)).ToString("#,0")
                    HJERRW(248, OUTCNT) = If(MyDR("tb1_J0022") + 0 = wk_rate(11), "○", "×")
                    HJERRW(9, OUTCNT) = "EJ73104"
                    HJERRW(89, OUTCNT) = Val(MyDR("tb1_J0023") + 0).ToString("#,0")
                    HJERRW(169, OUTCNT) = Val(wk_rate(12)).ToString("#,0")
                    HJERRW(249, OUTCNT) = If(MyDR("tb1_J0023") + 0 = wk_rate(12), "○", "×")
                    ' A blank code and blank values keep slots 10, 90, 170 and 250 empty, so that
                    ' the codes that follow stay at their fixed positions.
                    HJERRW(10, OUTCNT) = ""
                    HJERRW(90, OUTCNT) = ""
                    HJERRW(170, OUTCNT) = ""
                    HJERRW(250, OUTCNT) = ""
                    HJERRW(11, OUTCNT) = "EJ73106"
                    HJERRW(91, OUTCNT) = Val(MyDR("tb1_J0025") + 0).ToString("#,0")
                    HJERRW(171, OUTCNT) = Val(wk_rate(13)).ToString("#,0")
                    HJERRW(251, OUTCNT) = If(MyDR("tb1_J0025") + 0 = wk_rate(13), "○", "×")
                    HJERRW(12, OUTCNT) = "EJ73107"
                    HJERRW(92, OUTCNT) = Val(MyDR("tb1_J0026") + 0).ToString("#,0")
                    HJERRW(172, OUTCNT) = Val(wk_rate(14)).ToString("#,0")
                    HJERRW(252, OUTCNT) = If(MyDR("tb1_J0026") + 0 = wk_rate(14), "○", "×")
                    HJERRW(13, OUTCNT) = "EJ73108"
                    HJERRW(93, OUTCNT) = Val(MyDR("tb1_J0027") + 0).ToString("#,0")
                    HJERRW(173, OUTCNT) = Val(wk_rate(15)).ToString("#,0")
                    HJERRW(253, OUTCNT) = If(MyDR("tb1_J0027") + 0 = wk_rate(15), "○", "×")
                    HJERRW(14, OUTCNT) = "EJ73109"
                    HJERRW(94, OUTCNT) = Val(MyDR("tb1_J0028") + 0).ToString("#,0")
                    HJERRW(174, OUTCNT) = Val(wk_rate(16)).ToString("#,0")
                    HJERRW(254, OUTCNT) = If(MyDR("tb1_J0028") + 0 = wk_rate(16), "○", "×")
                    HJERRW(15, OUTCNT) = "EJ73110"
                    HJERRW(95, OUTCNT) = Val(MyDR("tb1_J0029") + 0).ToString("#,0")
                    HJERRW(175, OUTCNT) = Val(wk_rate(17)).ToString("#,0")
                    HJERRW(255, OUTCNT) = If(MyDR("tb1_J0029") + 0 = wk_rate(17), "○", "×")
                    HJERRW(16, OUTCNT) = "EJ73111"
                    HJERRW(96, OUTCNT) = Val(MyDR("tb1_J0041") + 0).ToString("#,0")
                    HJERRW(176, OUTCNT) = Val(wk_rate(18)).ToString("#,0")
                    HJERRW(256, OUTCNT) = If(MyDR("tb1_J0041") + 0 = wk_rate(18), "○", "×")
                    HJERRW(17, OUTCNT) = "EJ73112"
                    HJERRW(97, OUTCNT) = Val(MyDR("tb1_J0042") + 0).ToString("#,0")
                    HJERRW(177, OUTCNT) = Val(wk_rate(19)).ToString("#,0")
                    HJERRW(257, OUTCNT) = If(MyDR("tb1_J0042") + 0 = wk_rate(19), "○", "×")
                    HJERRW(18, OUTCNT) = "EJ73113"
                    HJERRW(98, OUTCNT) = Val(MyDR("tb1_J0043") + 0).ToString("#,0")
                    HJERRW(178, OUTCNT) = Val(wk_rate(20)).ToString("#,0")
                    HJERRW(258, OUTCNT) = If(MyDR("tb1_J0043") + 0 = wk_rate(20), "○", "×")
                    ' Slots 19, 99, 179 and 259 are left blank in the same way.
                    HJERRW(19, OUTCNT) = ""
                    HJERRW(99, OUTCNT) = ""
                    HJERRW(179, OUTCNT) = ""
                    HJERRW(259, OUTCNT) = ""
                    HJERRW(20, OUTCNT) = "EJ73115"
                    HJERRW(100, OUTCNT) = Val(MyDR("tb1_J0045") + 0).ToString("#,0")
                    HJERRW(180, OUTCNT) = Val(wk_rate(21)).ToString("#,0")
                    HJERRW(260, OUTCNT) = If(MyDR("tb1_J0045") + 0 = wk_rate(21), "○", "×")
                    HJERRW(21, OUTCNT) = "EJ73116"
                    HJERRW(101, OUTCNT) = Val(MyDR("tb1_J0046") + 0).ToString("#,0")
                    HJERRW(181, OUTCNT) = Val(wk_rate(22)).ToString("#,0")
                    HJERRW(261, OUTCNT) = If(MyDR("tb1_J0046") + 0 = wk_rate(22), "○", "×")
                    HJERRW(22, OUTCNT) = "EJ73117"
                    HJERRW(102, OUTCNT) = Val(MyDR("tb1_J0047") + 0).ToString("#,0")
                    HJERRW(182, OUTCNT) = Val(wk_rate(23)).ToString("#,0")
                    HJERRW(262, OUTCNT) = If(MyDR("tb1_J0047") + 0 = wk_rate(23), "○", "×")
                    HJERRW(23, OUTCNT) = "EJ73118"
                    HJERRW(103, OUTCNT) = Val(MyDR("tb1_J0048") + 0).ToString("#,0")
                    HJERRW(183, OUTCNT) = Val(wk_rate(24)).ToString("#,0")
                    HJERRW(263, OUTCNT) = If(MyDR("tb1_J0048") + 0 = wk_rate(24), "○", "×")
                    HJERRW(24, OUTCNT) = "EJ73119"
                    HJERRW(104, OUTCNT) = Val(MyDR("tb1_J0049") + 0).ToString("#,0")
                    HJERRW(184, OUTCNT) = Val(wk_rate(25)).ToString("#,0")
                    HJERRW(264, OUTCNT) = If(MyDR("tb1_J0049") + 0 = wk_rate(25), "○", "×")
                    HJERRW(25, OUTCNT) = "EJ73120"
                    ' Checks EJ73120 to EJ73124 only test that a value is not negative. The
                    ' comparison value is fixed at 0, and a negative value gives △ rather than ×.
                    HJERRW(105, OUTCNT) = Val(MyDR("tb1_J0013") + 0).ToString("#,0")
                    HJERRW(185, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(265, OUTCNT) = If(MyDR("tb1_J0013") + 0 >= 0, "○", "△")
                    HJERRW(26, OUTCNT) = "EJ73121"
                    HJERRW(106, OUTCNT) = Val(MyDR("tb1_J0023") + 0).ToString("#,0")
                    HJERRW(186, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(266, OUTCNT) = If(MyDR("tb1_J0023") + 0 >= 0, "○", "△")
                    HJERRW(27, OUTCNT) = "EJ73122"
                    HJERRW(107, OUTCNT) = Val(MyDR("tb1_J0033") + 0).ToString("#,0")
                    HJERRW(187, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(267, OUTCNT) = If(MyDR("tb1_J0033") + 0 >= 0, "○", "△")
                    HJERRW(28, OUTCNT) = "EJ73123"
                    HJERRW(108, OUTCNT) = Val(MyDR("tb1_J0043") + 0).ToString("#,0")
                    HJERRW(188, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(268, OUTCNT) = If(MyDR("tb1_J0043") + 0 >= 0, "○", "△")
                    HJERRW(29, OUTCNT) = "EJ73124"
                    HJERRW(109, OUTCNT) = Val(MyDR("tb1_J0053") + 0).ToString("#,0")
                    HJERRW(189, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(269, OUTCNT) = If(MyDR("tb1_J0053") + 0 >= 0, "○", "△")
                    HJERRW(30, OUTCNT) = "EJ73125"
                    ' Checks EJ73125 to EJ73129 require the first column of each group to be at
                    ' least its seventh column. For example, J0011=10 and J0017=12 give △.
                    HJERRW(110, OUTCNT) = Val(MyDR("tb1_J0011") + 0).ToString("#,0")
                    HJERRW(190, OUTCNT) = Val(MyDR("tb1_J0017") + 0).ToString("#,0")
                    HJERRW(270, OUTCNT) = If(MyDR("tb1_J0011") + 0 >= MyDR("tb1_J0017") + 0, "○", "△")
                    HJERRW(31, OUTCNT) = "EJ73126"
                    HJERRW(111, OUTCNT) = Val(MyDR("tb1_J0021") + 0).ToString("#,0")
                    HJERRW(191, OUTCNT) = Val(MyDR("tb1_J0027") + 0).ToString("#,0")
                    HJERRW(271, OUTCNT) = If(MyDR("tb1_J0021") + 0 >= MyDR("tb1_J0027") + 0, "○", "△")
                    HJERRW(32, OUTCNT) = "EJ73127"
                    HJERRW(112, OUTCNT) = Val(MyDR("tb1_J0031") + 0).ToString("#,0")
                    HJERRW(192, OUTCNT) = Val(MyDR("tb1_J0037") + 0).ToString("#,0")
                    HJERRW(272, OUTCNT) = If(MyDR("tb1_J0031") + 0 >= MyDR("tb1_J0037") + 0, "○", "△")
                    HJERRW(33, OUTCNT) = "EJ73128"
                    HJERRW(113, OUTCNT) = Val(MyDR("tb1_J0041") + 0).ToString("#,0")
                    HJERRW(193, OUTCNT) = Val(MyDR("tb1_J0047") + 0).ToString("#,0")
                    HJERRW(273, OUTCNT) = If(MyDR("tb1_J0041") + 0 >= MyDR("tb1_J0047") + 0, "○", "△")
                    HJERRW(34, OUTCNT) = "EJ73129"
                    HJERRW(114, OUTCNT) = Val(MyDR("tb1_J0051") + 0).ToString("#,0")
                    HJERRW(194, OUTCNT) = Val(MyDR("tb1_J0057") + 0).ToString("#,0")
                    HJERRW(274, OUTCNT) = If(MyDR("tb1_J0051") + 0 >= MyDR("tb1_J0057") + 0, "○", "△")
                    HJERRW(35, OUTCNT) = "EJ73130"
                    ' Checks EJ73130 to EJ73143 compare tb1 columns with the tb2 figures in
                    ' wk_rate(26) to wk_rate(39), using the same ○/× equality rule as the earlier
                    ' equality checks.
                    HJERRW(115, OUTCNT) = Val(MyDR("tb1_J0081") + 0).ToString("#,0")
                    HJERRW(195, OUTCNT) = Val(wk_rate(26)).ToString("#,0")
                    HJERRW(275, OUTCNT) = If(MyDR("tb1_J0081") + 0 = wk_rate(26), "○", "×")
                    HJERRW(36, OUTCNT) = "EJ73131"
                    HJERRW(116, OUTCNT) = Val(MyDR("tb1_J0082") + 0).ToString("#,0")
                    HJERRW(196, OUTCNT) = Val(wk_rate(27)).ToString("#,0")
                    HJERRW(276, OUTCNT) = If(MyDR("tb1_J0082") + 0 = wk_rate(27), "○", "×")
                    HJERRW(37, OUTCNT) = "EJ73132"
                    HJERRW(117, OUTCNT) = Val(MyDR("tb1_J0083") + 0).ToString("#,0")
                    HJERRW(197, OUTCNT) = Val(wk_rate(28)).ToString("#,0")
                    HJERRW(277, OUTCNT) = If(MyDR("tb1_J0083") + 0 = wk_rate(28), "○", "×")
                    HJERRW(38, OUTCNT) = "EJ73133"
                    HJERRW(118, OUTCNT) = Val(MyDR("tb1_J0085") + 0).ToString("#,0")
                    HJERRW(198, OUTCNT) = Val(wk_rate(29)).ToString("#,0")
                    HJERRW(278, OUTCNT) = If(MyDR("tb1_J0085") + 0 = wk_rate(29), "○", "×")
                    HJERRW(39, OUTCNT) = "EJ73134"
                    HJERRW(119, OUTCNT) = Val(MyDR("tb1_J0086") + 0).ToString("#,0")
                    HJERRW(199, OUTCNT) = Val(wk_rate(30)).ToString("#,0")
                    HJERRW(279, OUTCNT) = If(MyDR("tb1_J0086") + 0 = wk_rate(30), "○", "×")
                    HJERRW(40, OUTCNT) = "EJ73135"
                    HJERRW(120, OUTCNT) = Val(MyDR("tb1_J0088") + 0).ToString("#,0")
                    HJERRW(200, OUTCNT) = Val(wk_rate(31)).ToString("#,0")
                    HJERRW(280, OUTCNT) = If(MyDR("tb1_J0088") + 0 = wk_rate(31), "○", "×")
                    HJERRW(41, OUTCNT) = "EJ73136"
                    HJERRW(121, OUTCNT) = Val(MyDR("tb1_J0089") + 0).ToString("#,0")
                    HJERRW(201, OUTCNT) = Val(wk_rate(32)).ToString("#,0")
                    HJERRW(281, OUTCNT) = If(MyDR("tb1_J0089") + 0 = wk_rate(32), "○", "×")
                    HJERRW(42, OUTCNT) = "EJ73137"
                    HJERRW(122, OUTCNT) = Val(MyDR("tb1_J0101") + 0).ToString("#,0")
                    HJERRW(202, OUTCNT) = Val(wk_rate(33)).ToString("#,0")
                    HJERRW(282, OUTCNT) = If(MyDR("tb1_J0101") + 0 = wk_rate(33), "○", "×")
                    HJERRW(43, OUTCNT) = "EJ73138"
                    HJERRW(123, OUTCNT) = Val(MyDR("tb1_J0102") + 0).ToString("#,0")
                    HJERRW(203, OUTCNT) = Val(wk_rate(34)).ToString("#,0")
                    HJERRW(283, OUTCNT) = If(MyDR("tb1_J0102") + 0 = wk_rate(34), "○", "×")
                    HJERRW(44, OUTCNT) = "EJ73139"
                    HJERRW(124, OUTCNT) = Val(MyDR("tb1_J0103") + 0).ToString("#,0")
                    HJERRW(204, OUTCNT) = Val(wk_rate(35)).ToString("#,0")
                    HJERRW(284, OUTCNT) = If(MyDR("tb1_J0103") + 0 = wk_rate(35), "○", "×")
                    HJERRW(45, OUTCNT) = "EJ73140"
                    HJERRW(125, OUTCNT) = Val(MyDR("tb1_J0105") + 0).ToString("#,0")
                    HJERRW(205, OUTCNT) = Val(wk_rate(36)).ToString("#,0")
                    HJERRW(285, OUTCNT) = If(MyDR("tb1_J0105") + 0 = wk_rate(36), "○", "×")
                    HJERRW(46, OUTCNT) = "EJ73141"
                    HJERRW(126, OUTCNT) = Val(MyDR("tb1_J0106") + 0).ToString("#,0")
                    HJERRW(206, OUTCNT) = Val(wk_rate(37)).ToString("#,0")
                    HJERRW(286, OUTCNT) = If(MyDR("tb1_J0106") + 0 = wk_rate(37), "○", "×")
                    HJERRW(47, OUTCNT) = "EJ73142"
                    HJERRW(127, OUTCNT) = Val(MyDR("tb1_J0108") + 0).ToString("#,0")
                    HJERRW(207, OUTCNT) = Val(wk_rate(38)).ToString("#,0")
                    HJERRW(287, OUTCNT) = If(MyDR("tb1_J0108") + 0 = wk_rate(38), "○", "×")
                    HJERRW(48, OUTCNT) = "EJ73143"
                    HJERRW(128, OUTCNT) = Val(MyDR("tb1_J0109") + 0).ToString("#,0")
                    HJERRW(208, OUTCNT) = Val(wk_rate(39)).ToString("#,0")
                    HJERRW(288, OUTCNT) = If(MyDR("tb1_J0109") + 0 = wk_rate(39), "○", "×")
                    ' The code is written only when both values are nonzero. The mark, however, is
                    ' always computed, and it needs a strictly greater first value. For example, 0
                    ' and 5 give an empty code with mark △. VB's And evaluates both sides.
                    HJERRW(49, OUTCNT) = If(MyDR("tb1_J0071") + 0 <> 0 And MyDR("tb1_J0072") + 0 <> 0, "EJ73144", "")
                    HJERRW(129, OUTCNT) = Val(MyDR("tb1_J0071") + 0).ToString("#,0")
                    HJERRW(209, OUTCNT) = Val(MyDR("tb1_J0072") + 0).ToString("#,0")
                    HJERRW(289, OUTCNT) = If(MyDR("tb1_J0071") + 0 > MyDR("tb1_J0072") + 0, "○", "△")
                    HJERRW(50, OUTCNT) = If(MyDR("tb1_J0081") + 0 <> 0 And MyDR("tb1_J0082") + 0 <> 0, "EJ73145", "")
                    HJERRW(130, OUTCNT) = Val(MyDR("tb1_J0081") + 0).ToString("#,0")
                    HJERRW(210, OUTCNT) = Val(MyDR("tb1_J0082") + 0).ToString("#,0")
                    HJERRW(290, OUTCNT) = If(MyDR("tb1_J0081") + 0 > MyDR("tb1_J0082") + 0, "○", "△")
                    HJERRW(51, OUTCNT) = If(MyDR("tb1_J0091") + 0 <> 0 And MyDR("tb1_J0092") + 0 <> 0, "EJ73146", "")
                    HJERRW(131, OUTCNT) = Val(MyDR("tb1_J0091") + 0).ToString("#,0")
                    HJERRW(211, OUTCNT) = Val(MyDR("tb1_J0092") + 0).ToString("#,0")
                    HJERRW(291, OUTCNT) = If(MyDR("tb1_J0091") + 0 > MyDR("tb1_J0092") + 0, "○", "△")
                    HJERRW(52, OUTCNT) = If(MyDR("tb1_J0101") + 0 <> 0 And MyDR("tb1_J0102") + 0 <> 0, "EJ73147", "")
                    HJERRW(132, OUTCNT) = Val(MyDR("tb1_J0101") + 0).ToString("#,0")
                    HJERRW(212, OUTCNT) = Val(MyDR("tb1_J0102") + 0).ToString("#,0")
                    HJERRW(292, OUTCNT) = If(MyDR("tb1_J0101") + 0 > MyDR("tb1_J0102") + 0, "○", "△")
                    HJERRW(53, OUTCNT) = If(MyDR("tb1_J0111") + 0 <> 0 And MyDR("tb1_J0112") + 0 <> 0, "EJ73148", "")
                    HJERRW(133, OUTCNT) = Val(MyDR("tb1_J0111") + 0).ToString("#,0")
                    HJERRW(213, OUTCNT) = Val(MyDR("tb1_J0112") + 0).ToString("#,0")
                    HJERRW(293, OUTCNT) = If(MyDR("tb1_J0111") + 0 > MyDR("tb1_J0112") + 0, "○", "△")
                    HJERRW(54, OUTCNT) = "EJ73149"
                    HJERRW(134, OUTCNT) = Val(MyDR("tb1_J0191") + 0).ToString("#,0")
                    ' The total column must equal the sum of four component columns. For example,
                    ' J0061=10, J0121=20, J0151=30 and J0181=40 give 100, so J0191=100 gives ○.
                    HJERRW(214, OUTCNT) = Val(MyDR("tb1_J0061") + MyDR("tb1_J0121") + MyDR("tb1_J0151") + MyDR("tb1_J0181") + 0).ToString("#,0")
                    HJERRW(294, OUTCNT) = If(MyDR("tb1_J0191") + 0 = MyDR("tb1_J0061") + MyDR("tb1_J0121") + MyDR("tb1_J0151") + MyDR("tb1_J0181") + 0, "○", "×")
                    HJERRW(55, OUTCNT) = "EJ73150"
                    HJERRW(135, OUTCNT) = Val(MyDR("tb1_J0192") + 0).ToString("#,0")
                    HJERRW(215, OUTCNT) = Val(MyDR("tb1_J0062") + MyDR("tb1_J0122") + MyDR("tb1_J0152") + MyDR("tb1_J0182") + 0).ToString("#,0")
                    HJERRW(295, OUTCNT) = If(MyDR("tb1_J0192") + 0 = MyDR("tb1_J0062") + MyDR("tb1_J0122") + MyDR("tb1_J0152") + MyDR("tb1_J0182") + 0, "○", "×")
                    HJERRW(56, OUTCNT) = "EJ73151"
                    ' Checks EJ73151 to EJ73154 repeat the non-negativity test for the J013x,
                    ' J014x, J016x and J017x groups.
                    HJERRW(136, OUTCNT) = Val(MyDR("tb1_J0133") + 0).ToString("#,0")
                    HJERRW(216, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(296, OUTCNT) = If(MyDR("tb1_J0133") + 0 >= 0, "○", "△")
                    HJERRW(57, OUTCNT) = "EJ73152"
                    HJERRW(137, OUTCNT) = Val(MyDR("tb1_J0143") + 0).ToString("#,0")
                    HJERRW(217, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(297, OUTCNT) = If(MyDR("tb1_J0143") + 0 >= 0, "○", "△")
                    HJERRW(58, OUTCNT) = "EJ73153"
                    HJERRW(138, OUTCNT) = Val(MyDR("tb1_J0163") + 0).ToString("#,0")
                    HJERRW(218, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(298, OUTCNT) = If(MyDR("tb1_J0163") + 0 >= 0, "○", "△")
                    HJERRW(59, OUTCNT) = "EJ73154"
                    HJERRW(139, OUTCNT) = Val(MyDR("tb1_J0173") + 0).ToString("#,0")
                    HJERRW(219, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(299, OUTCNT) = If(MyDR("tb1_J0173") + 0 >= 0, "○", "△")
                    HJERRW(60, OUTCNT) = "EJ73155"
                    ' Checks EJ73155 to EJ73158 repeat the "first column at least the seventh"
                    ' test for the same four groups.
                    HJERRW(140, OUTCNT) = Val(MyDR("tb1_J0131") + 0).ToString("#,0")
                    HJERRW(220, OUTCNT) = Val(MyDR("tb1_J0137") + 0).ToString("#,0")
                    HJERRW(300, OUTCNT) = If(MyDR("tb1_J0131") + 0 >= MyDR("tb1_J0137") + 0, "○", "△")
                    HJERRW(61, OUTCNT) = "EJ73156"
                    HJERRW(141, OUTCNT) = Val(MyDR("tb1_J0141") + 0).ToString("#,0")
                    HJERRW(221, OUTCNT) = Val(MyDR("tb1_J0147") + 0).ToString("#,0")
                    HJERRW(301, OUTCNT) = If(MyDR("tb1_J0141") + 0 >= MyDR("tb1_J0147") + 0, "○", "△")
                    HJERRW(62, OUTCNT) = "EJ73157"
                    HJERRW(142, OUTCNT) = Val(MyDR("tb1_J0161") + 0).ToString("#,0")
                    HJERRW(222, OUTCNT) = Val(MyDR("tb1_J0167") + 0).ToString("#,0")
                    HJERRW(302, OUTCNT) = If(MyDR("tb1_J0161") + 0 >= MyDR("tb1_J0167") + 0, "○", "△")
                    HJERRW(63, OUTCNT) = "EJ73158"
                    HJERRW(143, OUTCNT) = Val(MyDR("tb1_J0171") + 0).ToString("#,0")
                    HJERRW(223, OUTCNT) = Val(MyDR("tb1_J0177") + 0).ToString("#,0")
                    HJERRW(303, OUTCNT) = If(MyDR("tb1_J0171") + 0 >= MyDR("tb1_J0177") + 0, "○", "△")
                    ' The code for this check appears only for HCD 1 to 299, but the value and
                    ' mark are written for every row. The seven-column sum must equal wk_rate(40)
                    ' exactly.
                    HJERRW(64, OUTCNT) = If(MyDR("tb1_HCD") >= 1 And MyDR("tb1_HCD") <= 299, "EJ73159", "")
                    HJERRW(144, OUTCNT) = Val(MyDR("tb1_J0012") + MyDR("tb1_J0022") + MyDR("tb1_J0032") + MyDR("tb1_J0042") + MyDR("tb1_J0052") + MyDR("tb1_J0162") + MyDR("tb1_J0172") + 0).ToString("#,0")
                    HJERRW(224, OUTCNT) = Val(wk_rate(40) + 0).ToString("#,0")
                    HJERRW(304, OUTCNT) = If(MyDR("tb1_J0012") + MyDR("tb1_J0022") + MyDR("tb1_J0032") + MyDR("tb1_J0042") + MyDR("tb1_J0052") + MyDR("tb1_J0162") + MyDR("tb1_J0172") + 0 = wk_rate(40) + 0, "○", "×")
                    ' For HCD 300 to 887 the reference is wk_rate(40) minus wk_rate(41). For
                    ' example, a sum of 1200 with wk_rate(40)=1500 and wk_rate(41)=300 gives 1200
                    ' = 1200, so the mark is ○.
                    HJERRW(65, OUTCNT) = If(MyDR("tb1_HCD") >= 300 And MyDR("tb1_HCD") <= 887, "EJ73160", "")
                    HJERRW(145, OUTCNT) = Val(MyDR("tb1_J0012") + MyDR("tb1_J0022") + MyDR("tb1_J0032") + MyDR("tb1_J0042") + MyDR("tb1_J0052") + MyDR("tb1_J0162") + MyDR("tb1_J0172") + 0).ToString("#,0")
                    HJERRW(225, OUTCNT) = Val(wk_rate(40) - wk_rate(41) + 0).ToString("#,0")
                    HJERRW(305, OUTCNT) = If(MyDR("tb1_J0012") + MyDR("tb1_J0022") + MyDR("tb1_J0032") + MyDR("tb1_J0042") + MyDR("tb1_J0052") + MyDR("tb1_J0162") + MyDR("tb1_J0172") + 0 = wk_rate(40) - wk_rate(41) + 0, "○", "×")
                    HJERRW(66, OUTCNT) = If(MyDR("tb1_HCD") >= 1 And MyDR("tb1_HCD") <= 299, "EJ73161", "")
                    ' sFORMAT(34) is a string added to numbers. With late binding, VB converts it
                    ' to Double and adds it numerically. Unlike most checks here, this one passes
                    ' when the sum is at least the reference amount, not when the two are equal.
                    HJERRW(146, OUTCNT) = Val(MyDR("tb1_J0017") + MyDR("tb1_J0027") + MyDR("tb1_J0037") + MyDR("tb1_J0047") + MyDR("tb1_J0057") + MyDR("tb1_J0137") + MyDR("tb1_J0147") + MyDR("tb1_J0167") + MyDR("tb1_J0177") + sFORMAT(34) + 0).ToString("#,0")
                    HJERRW(226, OUTCNT) = Val(wk_rate(42) + 0).ToString("#,0")
                    HJERRW(306, OUTCNT) = If(MyDR("tb1_J0017") + MyDR("tb1_J0027") + MyDR("tb1_J0037") + MyDR("tb1_J0047") + MyDR("tb1_J0057") + MyDR("tb1_J0137") + MyDR("tb1_J0147") + MyDR("tb1_J0167") + MyDR("tb1_J0177") + sFORMAT(34) + 0 >= wk_rate(42) + 0, "○", "×")
                    HJERRW(67, OUTCNT) = If(MyDR("tb1_HCD") >= 300 And MyDR("tb1_HCD") <= 887, "EJ73162", "")
                    HJERRW(147, OUTCNT) = Val(MyDR("tb1_J0017") + MyDR("tb1_J0027") + MyDR("tb1_J0037") + MyDR("tb1_J0047") + MyDR("tb1_J0057") + MyDR("tb1_J0137") + MyDR("tb1_J0147") + MyDR("tb1_J0167") + MyDR("tb1_J0177") + sFORMAT(34) + 0).ToString("#,0")
                    ' This is the same sum for HCD 300 to 887, tested against wk_rate(42) minus
                    ' wk_rate(43), which is the tb6 figure less tb4 J0729.
                    HJERRW(227, OUTCNT) = Val(wk_rate(42) - wk_rate(43) + 0).ToString("#,0")
                    HJERRW(307, OUTCNT) = If(MyDR("tb1_J0017") + MyDR("tb1_J0027") + MyDR("tb1_J0037") + MyDR("tb1_J0047") + MyDR("tb1_J0057") + MyDR("tb1_J0137") + MyDR("tb1_J0147") + MyDR("tb1_J0167") + MyDR("tb1_J0177") + sFORMAT(34) + 0 >= wk_rate(42) - wk_rate(43) + 0, "○", "×")
                    HJERRW(68, OUTCNT) = If(MyDR("tb1_HCD") >= 1 And MyDR("tb1_HCD") <= 299, "EJ73163", "")
                    ' This pair sums the second columns of the J007x to J011x groups. The check
                    ' for HCD 1 to 299 compares the sum with wk_rate(44), and the check for HCD
                    ' 300 to 887 compares it with wk_rate(44) minus wk_rate(45).
                    HJERRW(148, OUTCNT) = Val(MyDR("tb1_J0072") + MyDR("tb1_J0082") + MyDR("tb1_J0092") + MyDR("tb1_J0102") + MyDR("tb1_J0112") + 0).ToString("#,0")
                    HJERRW(228, OUTCNT) = Val(wk_rate(44) + 0).ToString("#,0")
                    HJERRW(308, OUTCNT) = If(MyDR("tb1_J0072") + MyDR("tb1_J0082") + MyDR("tb1_J0092") + MyDR("tb1_J0102") + MyDR("tb1_J0112") + 0 = wk_rate(44) + 0, "○", "×")
                    HJERRW(69, OUTCNT) = If(MyDR("tb1_HCD") >= 300 And MyDR("tb1_HCD") <= 887, "EJ73164", "")
                    HJERRW(149, OUTCNT) = Val(MyDR("tb1_J0072") + MyDR("tb1_J0082") + MyDR("tb1_J0092") + MyDR("tb1_J0102") + MyDR("tb1_J0112") + 0).ToString("#,0")
                    HJERRW(229, OUTCNT) = Val(wk_rate(44) - wk_rate(45) + 0).ToString("#,0")
                    HJERRW(309, OUTCNT) = If(MyDR("tb1_J0072") + MyDR("tb1_J0082") + MyDR("tb1_J0092") + MyDR("tb1_J0102") + MyDR("tb1_J0112") + 0 = wk_rate(44) - wk_rate(45) + 0, "○", "×")
                    HJERRW(70, OUTCNT) = If(MyDR("tb1_HCD") >= 1 And MyDR("tb1_HCD") <= 299, "EJ73165", "")
                    ' This pair does the same with J0132 plus J0142, using wk_rate(46), and
                    ' wk_rate(46) minus wk_rate(47) for the upper HCD band.
                    HJERRW(150, OUTCNT) = Val(MyDR("tb1_J0132") + MyDR("tb1_J0142") + 0).ToString("#,0")
                    HJERRW(230, OUTCNT) = Val(wk_rate(46) + 0).ToString("#,0")
                    HJERRW(310, OUTCNT) = If(MyDR("tb1_J0132") + MyDR("tb1_J0142") + 0 = wk_rate(46) + 0, "○", "×")
                    HJERRW(71, OUTCNT) = If(MyDR("tb1_HCD") >= 300 And MyDR("tb1_HCD") <= 887, "EJ73166", "")
                    HJERRW(151, OUTCNT) = Val(MyDR("tb1_J0132") + MyDR("tb1_J0142") + 0).ToString("#,0")
                    HJERRW(231, OUTCNT) = Val(wk_rate(46) - wk_rate(47) + 0).ToString("#,0")
                    HJERRW(311, OUTCNT) = If(MyDR("tb1_J0132") + MyDR("tb1_J0142") + 0 = wk_rate(46) - wk_rate(47) + 0, "○", "×")
                    ' The code appears only when the divisor J0011 is nonzero. The mark passes for
                    ' ratios from 0.60 up to but not including 0.80, which the fixed text shows as
                    ' 0.60 to 0.79. A ratio of 0.80 gives △, and so does a zero divisor, because
                    ' the ratio is then 0.
                    HJERRW(72, OUTCNT) = If(MyDR("tb1_J0011") <> 0, "EJ73167", "")
                    HJERRW(152, OUTCNT) = Val(wk_rate(0) + 0).ToString("#,0.00")
                    HJERRW(232, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(312, OUTCNT) = If(wk_rate(0) + 0 >= 0.6 And wk_rate(0) + 0 < 0.8, "○", "△")
                    HJERRW(73, OUTCNT) = If(MyDR("tb1_J0021") <> 0, "EJ73168", "")
                    HJERRW(153, OUTCNT) = Val(wk_rate(1) + 0).ToString("#,0.00")
                    HJERRW(233, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(313, OUTCNT) = If(wk_rate(1) + 0 >= 0.6 And wk_rate(1) + 0 < 0.8, "○", "△")
                    HJERRW(74, OUTCNT) = If(MyDR("tb1_J0031") <> 0, "EJ73169", "")
                    HJERRW(154, OUTCNT) = Val(wk_rate(2) + 0).ToString("#,0.00")
                    HJERRW(234, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(314, OUTCNT) = If(wk_rate(2) + 0 >= 0.6 And wk_rate(2) + 0 < 0.8, "○", "△")
                    HJERRW(75, OUTCNT) = If(MyDR("tb1_J0041") <> 0, "EJ73170", "")
                    HJERRW(155, OUTCNT) = Val(wk_rate(3) + 0).ToString("#,0.00")
                    HJERRW(235, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(315, OUTCNT) = If(wk_rate(3) + 0 >= 0.6 And wk_rate(3) + 0 < 0.8, "○", "△")
                    HJERRW(76, OUTCNT) = If(MyDR("tb1_J0051") <> 0, "EJ73171", "")
                    HJERRW(156, OUTCNT) = Val(wk_rate(4) + 0).ToString("#,0.00")
                    HJERRW(236, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(316, OUTCNT) = If(wk_rate(4) + 0 >= 0.6 And wk_rate(4) + 0 < 0.8, "○", "△")
                    ' Slots 77 to 81 and their value, comparison and mark slots are left blank, so
                    ' EJ73177 and the codes after it keep their positions.
                    HJERRW(77, OUTCNT) = ""
                    HJERRW(157, OUTCNT) = ""
                    HJERRW(237, OUTCNT) = ""
                    HJERRW(317, OUTCNT) = ""
                    HJERRW(78, OUTCNT) = ""
                    HJERRW(158, OUTCNT) = ""
                    HJERRW(238, OUTCNT) = ""
                    HJERRW(318, OUTCNT) = ""
                    HJERRW(79, OUTCNT) = ""
                    HJERRW(159, OUTCNT) = ""
                    HJERRW(239, OUTCNT) = ""
                    HJERRW(319, OUTCNT) = ""
                    HJERRW(80, OUTCNT) = ""
                    HJERRW(160, OUTCNT) = ""
                    HJERRW(240, OUTCNT) = ""
                    HJERRW(320, OUTCNT) = ""
                    HJERRW(81, OUTCNT) = ""
                    HJERRW(161, OUTCNT) = ""
                    HJERRW(241, OUTCNT) = ""
                    HJERRW(321, OUTCNT) = ""
                    ' The same range test as above is applied to the ratios in wk_rate(5) to
                    ' wk_rate(8).
                    HJERRW(82, OUTCNT) = If(MyDR("tb1_J0131") <> 0, "EJ73177", "")
                    HJERRW(162, OUTCNT) = Val(wk_rate(5) + 0).ToString("#,0.00")
                    HJERRW(242, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(322, OUTCNT) = If(wk_rate(5) + 0 >= 0.6 And wk_rate(5) + 0 < 0.8, "○", "△")
                    HJERRW(83, OUTCNT) = If(MyDR("tb1_J0141") <> 0, "EJ73178", "")
                    HJERRW(163, OUTCNT) = Val(wk_rate(6) + 0).ToString("#,0.00")
                    HJERRW(243, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(323, OUTCNT) = If(wk_rate(6) + 0 >= 0.6 And wk_rate(6) + 0 < 0.8, "○", "△")
                    HJERRW(84, OUTCNT) = If(MyDR("tb1_J0161") <> 0, "EJ73179", "")
                    HJERRW(164, OUTCNT) = Val(wk_rate(7) + 0).ToString("#,0.00")
                    HJERRW(244, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(324, OUTCNT) = If(wk_rate(7) + 0 >= 0.6 And wk_rate(7) + 0 < 0.8, "○", "△")
                    HJERRW(85, OUTCNT) = If(MyDR("tb1_J0171") <> 0, "EJ73180", "")
                    HJERRW(165, OUTCNT) = Val(wk_rate(8) + 0).ToString("#,0.00")
                    HJERRW(245, OUTCNT) = "0.60 ～ 0.79"
                    HJERRW(325, OUTCNT) = If(wk_rate(8) + 0 >= 0.6 And wk_rate(8) + 0 < 0.8, "○", "△")

                End While
            End If
            ' Setting the variable to Nothing after disposing keeps the Finally block from
            ' disposing the same reader a second time.
            MyDR.Dispose()
            MyDR = Nothing

        Catch ex As Exception
            ' This keeps the original exception as the inner exception. Because of the throw, the
            ' function never reaches the line that sets True.
            Throw New Exception("J07031CHK " & ex.Message, ex)
        Finally
            ' On the exception path this disposes a reader that was opened but not yet released.
            If MyDR IsNot Nothing Then
                MyDR.Dispose()
            End If
        End Try

        ' Reached only after the whole Try block succeeds, whether or not any rows were read.
        J07031CHK = True

    End Function

End Class
