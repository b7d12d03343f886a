' Builds the 7-4 content check list for one insurer category. A single joined query reads reported
' figures from JISY08K7 and, where present, comparison figures from JISY08KF742. One column of
' check results per returned row is written into the shared two-dimensional array HJERRW. Each
' column gets identifying fields, a form number and title chosen by g区分, and 58 numbered check
' slots, each holding a check code, the reported value, the comparison value and a ○/×/△ mark.
' Rows are appended by bumping the shared counter OUTCNT and growing HJERRW, so repeated calls add
' to earlier output, and any failure is rethrown with the method name and g区分 attached.
Imports System.Data.Odbc
Partial Public Class ClsCheck
    ''' <summary>
    '''     '確認表（内容点検リスト）(保険者)7-4
    ''' </summary>
    Public Function J070411CHK(ByVal g選択 As Integer, ByVal g区分 As String) As Boolean
        ' Starts as Nothing so the Finally block can tell whether a reader was ever opened and
        ' still needs disposing.
        Dim dbReader As OdbcDataReader = Nothing
        Dim strSQL As String = ""

        strSQL = ""
        ' Every selected column gets an alias prefixed with its table (tb1_ or tb2_). The prefixes
        ' matter because both tables supply a J0151 column, and the lookups below fetch by alias.
        ' Renaming an alias here means renaming it in every dbReader(...) call too.
        strSQL &= "SELECT "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ", tb1.TUKI As tb1_TUKI"
        strSQL &= ", tb1.TCD As tb1_TCD"
        strSQL &= ", tb1.HCD As tb1_HCD"
        strSQL &= ", tb1.KBN As tb1_KBN"
        strSQL &= ", tb1.J0001 As tb1_J0001"
        strSQL &= ", tb1.J0021 As tb1_J0021"
        strSQL &= ", tb1.J0022 As tb1_J0022"
        strSQL &= ", tb1.J0023 As tb1_J0023"
        strSQL &= ", tb1.J0025 As tb1_J0025"
        strSQL &= ", tb1.J0026 As tb1_J0026"
        strSQL &= ", tb1.J0027 As tb1_J0027"
        strSQL &= ", tb1.J0028 As tb1_J0028"
        strSQL &= ", tb1.J0029 As tb1_J0029"
        strSQL &= ", tb1.J0041 As tb1_J0041"
        strSQL &= ", tb1.J0042 As tb1_J0042"
        strSQL &= ", tb1.J0043 As tb1_J0043"
        strSQL &= ", tb1.J0045 As tb1_J0045"
        strSQL &= ", tb1.J0046 As tb1_J0046"
        strSQL &= ", tb1.J0047 As tb1_J0047"
        strSQL &= ", tb1.J0048 As tb1_J0048"
        strSQL &= ", tb1.J0049 As tb1_J0049"
        strSQL &= ", tb1.J0013 As tb1_J0013"
        strSQL &= ", tb1.J0033 As tb1_J0033"
        strSQL &= ", tb1.J0053 As tb1_J0053"
        strSQL &= ", tb1.J0011 As tb1_J0011"
        strSQL &= ", tb1.J0017 As tb1_J0017"
        strSQL &= ", tb1.J0031 As tb1_J0031"
        strSQL &= ", tb1.J0037 As tb1_J0037"
        strSQL &= ", tb1.J0051 As tb1_J0051"
        strSQL &= ", tb1.J0057 As tb1_J0057"
        strSQL &= ", tb1.J0081 As tb1_J0081"
        strSQL &= ", tb1.J0082 As tb1_J0082"
        strSQL &= ", tb1.J0083 As tb1_J0083"
        strSQL &= ", tb1.J0085 As tb1_J0085"
        strSQL &= ", tb1.J0086 As tb1_J0086"
        strSQL &= ", tb1.J0088 As tb1_J0088"
        strSQL &= ", tb1.J0089 As tb1_J0089"
        strSQL &= ", tb1.J0101 As tb1_J0101"
        strSQL &= ", tb1.J0102 As tb1_J0102"
        strSQL &= ", tb1.J0103 As tb1_J0103"
        strSQL &= ", tb1.J0105 As tb1_J0105"
        strSQL &= ", tb1.J0106 As tb1_J0106"
        strSQL &= ", tb1.J0108 As tb1_J0108"
        strSQL &= ", tb1.J0109 As tb1_J0109"
        strSQL &= ", tb1.J0071 As tb1_J0071"
        strSQL &= ", tb1.J0072 As tb1_J0072"
        strSQL &= ", tb1.J0091 As tb1_J0091"
        strSQL &= ", tb1.J0092 As tb1_J0092"
        strSQL &= ", tb1.J0111 As tb1_J0111"
        strSQL &= ", tb1.J0112 As tb1_J0112"
        strSQL &= ", tb1.J0191 As tb1_J0191"
        strSQL &= ", tb1.J0061 As tb1_J0061"
        strSQL &= ", tb1.J0121 As tb1_J0121"
        strSQL &= ", tb1.J0151 As tb1_J0151"
        strSQL &= ", tb1.J0181 As tb1_J0181"
        strSQL &= ", tb1.J0192 As tb1_J0192"
        strSQL &= ", tb1.J0062 As tb1_J0062"
        strSQL &= ", tb1.J0122 As tb1_J0122"
        strSQL &= ", tb1.J0152 As tb1_J0152"
        strSQL &= ", tb1.J0182 As tb1_J0182"
        strSQL &= ", tb1.J0133 As tb1_J0133"
        strSQL &= ", tb1.J0143 As tb1_J0143"
        strSQL &= ", tb1.J0163 As tb1_J0163"
        strSQL &= ", tb1.J0173 As tb1_J0173"
        strSQL &= ", tb1.J0131 As tb1_J0131"
        strSQL &= ", tb1.J0137 As tb1_J0137"
        strSQL &= ", tb1.J0141 As tb1_J0141"
        strSQL &= ", tb1.J0147 As tb1_J0147"
        strSQL &= ", tb1.J0161 As tb1_J0161"
        strSQL &= ", tb1.J0167 As tb1_J0167"
        strSQL &= ", tb1.J0171 As tb1_J0171"
        strSQL &= ", tb1.J0177 As tb1_J0177"
        strSQL &= ", tb2.J0151 As tb2_J0151"
        strSQL &= ", tb2.J1501 As tb2_J1501"
        strSQL &= ", tb2.J1502 As tb2_J1502"
        strSQL &= ", tb2.J1503 As tb2_J1503"
        strSQL &= ", tb2.J1504 As tb2_J1504"
        strSQL &= ", tb2.J1505 As tb2_J1505"
        strSQL &= ", tb2.J1506 As tb2_J1506"
        strSQL &= ", tb2.J1508 As tb2_J1508"
        strSQL &= ", tb2.J1509 As tb2_J1509"
        strSQL &= ", tb2.J2501 As tb2_J2501"
        strSQL &= ", tb2.J2502 As tb2_J2502"
        strSQL &= ", tb2.J2503 As tb2_J2503"
        strSQL &= ", tb2.J2504 As tb2_J2504"
        strSQL &= ", tb2.J2505 As tb2_J2505"
        strSQL &= ", tb2.J2506 As tb2_J2506"
        strSQL &= ", tb2.J2508 As tb2_J2508"
        strSQL &= ", tb2.J2509 As tb2_J2509"
        strSQL &= ", tb2.J3501 As tb2_J3501"
        strSQL &= ", tb2.J3502 As tb2_J3502"
        strSQL &= ", tb2.J3503 As tb2_J3503"
        strSQL &= ", tb2.J3504 As tb2_J3504"
        strSQL &= ", tb2.J3505 As tb2_J3505"
        strSQL &= ", tb2.J3508 As tb2_J3508"
        strSQL &= ", tb2.J3509 As tb2_J3509"
        strSQL &= ", tb2.J4501 As tb2_J4501"
        strSQL &= ", tb2.J4502 As tb2_J4502"
        strSQL &= ", tb2.J4503 As tb2_J4503"
        strSQL &= ", tb2.J4504 As tb2_J4504"
        strSQL &= ", tb2.J4505 As tb2_J4505"
        strSQL &= ", tb2.J4508 As tb2_J4508"
        strSQL &= ", tb2.J4509 As tb2_J4509"
        '連結
        strSQL &= " FROM JISY08K7 As tb1 "
        ' LEFT JOIN keeps each matching JISY08K7 row even when JISY08KF742 has no row with the
        ' same NENDO, TCD, HCD and KBN. In that case every tb2_ column comes back as DBNull, and
        ' the comparison figures fall back to zero below.
        strSQL &= " LEFT JOIN JISY08KF742 As tb2"
        strSQL &= " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD AND tb2.KBN=tb1.KBN)"
        ' Year must equal gﾈﾝﾄﾞ as quoted text, the prefecture number must equal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
        ' HCD must lie between 300 and 887, and KBN must equal g区分 with single quotes doubled so
        ' it stays one literal. g選択 goes in as a bare number, and AND binds tighter than OR, so 0
        ' keeps only HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. With 1 the text reads '... AND 1=0 OR (select SEL ...)=1
        ' AND 1=1', which keeps insurers whose 保険者マスタ row has SEL = 1.
        strSQL &=
            " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
            " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1))" &
            " AND tb1.HCD between 300 AND 887 AND tb1.KBN = '" & Replace(g区分, "'", "''") & "'"
        Try
            ' The result starts as False, but the only normal exit is Return True after the loop;
            ' errors leave through the Catch as an exception instead.
            J070411CHK = False
            ' Runs the query through dbj.ExecuteSql2, which hands back the open reader that this
            ' method consumes and disposes.
            dbReader = dbj.ExecuteSql2(strSQL)
            ' With no matching rows nothing is appended to HJERRW and OUTCNT is left unchanged,
            ' yet the method still returns True.
            If dbReader.HasRows Then
                Do While dbReader.Read
                    Dim WNENDO As Date = dbReader("tb1_NENDO")
                    '   計算項目を初期化する
                    Dim Cal(31) As String
                    ' Each comparison slot starts as the text "0", so a DBNull tb2 column, or a
                    ' missing tb2 row, contributes zero when Val converts it below.
                    For index As Integer = 0 To 31
                        Cal(index) = "0"
                    Next
                    If dbReader.HasRows Then
                        '①第１号被保険者数 = tb2.J0151
                        If Not IsDBNull(dbReader("tb2_J0151")) Then
                            ' Cal(0) takes the tb2 J0151 figure; it is later compared with tb1
                            ' J0001 in check 01.
                            Cal(0) = dbReader("tb2_J0151")
                        End If

                        '②new 段階の利用者負担段階別人数 （第１段階） = tb2.J1501
                        If Not IsDBNull(dbReader("tb2_J1501")) Then
                            ' Cal(1) to Cal(8) take tb2 J1501 to J1509 in column order. J1507 is
                            ' not selected, so Cal(7) holds J1508 and Cal(8) holds J1509.
                            Cal(1) = dbReader("tb2_J1501")
                        End If
                        '③new 段階の利用者負担段階別人数 （第２段階） = tb2.J1502
                        If Not IsDBNull(dbReader("tb2_J1502")) Then
                            Cal(2) = dbReader("tb2_J1502")
                        End If
                        '④new 段階の利用者負担段階別人数 （第３段階） = tb2.J1503
                        If Not IsDBNull(dbReader("tb2_J1503")) Then
                            Cal(3) = dbReader("tb2_J1503")
                        End If
                        '⑤new 段階の利用者負担段階別人数 （第４段階） = tb2.J1504
                        If Not IsDBNull(dbReader("tb2_J1504")) Then
                            Cal(4) = dbReader("tb2_J1504")
                        End If
                        '⑥new 段階の利用者負担段階別人数 （第５段階） = tb2.J1505
                        If Not IsDBNull(dbReader("tb2_J1505")) Then
                            Cal(5) = dbReader("tb2_J1505")
                        End If
                        '⑦new 段階の利用者負担段階別人数 （第６段階） = tb2.J1506
                        If Not IsDBNull(dbReader("tb2_J1506")) Then
                            Cal(6) = dbReader("tb2_J1506")
                        End If
                        '⑧new 段階の利用者負担段階別人数 （第７段階） = tb2.J1508
                        If Not IsDBNull(dbReader("tb2_J1508")) Then
                            Cal(7) = dbReader("tb2_J1508")
                        End If
                        '⑨new 段階の利用者負担段階別人数 （第８段階） = tb2.J1509
                        If Not IsDBNull(dbReader("tb2_J1509")) Then
                            Cal(8) = dbReader("tb2_J1509")
                        End If
                        '⑩旧・新判定の段階別人数 小計（第１段階） = tb2.J2501
                        If Not IsDBNull(dbReader("tb2_J2501")) Then
                            ' Cal(9) to Cal(16) repeat the same pattern for the J25xx columns,
                            ' again without a J2507.
                            Cal(9) = dbReader("tb2_J2501")
                        End If
                        '⑪旧・新判定の段階別人数 小計（第２段階） = tb2.J2502
                        If Not IsDBNull(dbReader("tb2_J2502")) Then
                            Cal(10) = dbReader("tb2_J2502")
                        End If
                        '⑫旧・新判定の段階別人数 小計（第３段階） = tb2.J2503
                        If Not IsDBNull(dbReader("tb2_J2503")) Then
                            Cal(11) = dbReader("tb2_J2503")
                        End If
                        '⑬旧・新判定の段階別人数 小計（第４段階） = tb2.J2504
                        If Not IsDBNull(dbReader("tb2_J2504")) Then
                            Cal(12) = dbReader("tb2_J2504")
                        End If
                        '⑭旧・新判定の段階別人数 小計（第５段階） = tb2.J2505
                        If Not IsDBNull(dbReader("tb2_J2505")) Then
                            Cal(13) = dbReader("tb2_J2505")
                        End If
                        '⑮旧・新判定の段階別人数 小計（第６段階） = tb2.J2506
                        If Not IsDBNull(dbReader("tb2_J2506")) Then
                            Cal(14) = dbReader("tb2_J2506")
                        End If
                        '⑯旧・新判定の段階別人数 小計（第７段階） = tb2.J2508
                        If Not IsDBNull(dbReader("tb2_J2508")) Then
                            Cal(15) = dbReader("tb2_J2508")
                        End If
                        '⑰旧・新判定の段階別人数 小計（第８段階） = tb2.J2509
                        If Not IsDBNull(dbReader("tb2_J2509")) Then
                            Cal(16) = dbReader("tb2_J2509")
                        End If
                        '⑱利用者負担段階（旧判定） 小計（第１段階） = tb2.J3501
                        If Not IsDBNull(dbReader("tb2_J3501")) Then
                            ' Cal(17) to Cal(23) come from the J35xx columns. These skip both
                            ' J3506 and J3507, so Cal(22) is J3508 and Cal(23) is J3509.
                            Cal(17) = dbReader("tb2_J3501")
                        End If
                        '⑲利用者負担段階（旧判定） 小計（第２段階） = tb2.J3502
                        If Not IsDBNull(dbReader("tb2_J3502")) Then
                            Cal(18) = dbReader("tb2_J3502")
                        End If
                        '⑳利用者負担段階（旧判定） 小計（第３段階） = tb2.J3503
                        If Not IsDBNull(dbReader("tb2_J3503")) Then
                            Cal(19) = dbReader("tb2_J3503")
                        End If
                        '21利用者負担段階（旧判定） 小計（第４段階） = tb2.J3504
                        If Not IsDBNull(dbReader("tb2_J3504")) Then
                            Cal(20) = dbReader("tb2_J3504")
                        End If
                        '22利用者負担段階（旧判定） 小計（第５段階） = tb2.J3505
                        If Not IsDBNull(dbReader("tb2_J3505")) Then
                            Cal(21) = dbReader("tb2_J3505")
                        End If

                        '23利用者負担段階（旧判定） 小計（第７段階） = tb2.J3508
                        If Not IsDBNull(dbReader("tb2_J3508")) Then
                            Cal(22) = dbReader("tb2_J3508")
                        End If
                        '24利用者負担段階（旧判定） 小計（第８段階） = tb2.J3509
                        If Not IsDBNull(dbReader("tb2_J3509")) Then
                            Cal(23) = dbReader("tb2_J3509")
                        End If
                        '21（第１段階） = tb2.J4501
                        If Not IsDBNull(dbReader("tb2_J4501")) Then
                            ' Cal(24) to Cal(30) follow the same seven-column pattern for J45xx,
                            ' skipping J4506 and J4507.
                            Cal(24) = dbReader("tb2_J4501")
                        End If
                        '22（第２段階） = tb2.J4502
                        If Not IsDBNull(dbReader("tb2_J4502")) Then
                            Cal(25) = dbReader("tb2_J4502")
                        End If
                        '25（第３段階） = tb2.J4503
                        If Not IsDBNull(dbReader("tb2_J4503")) Then
                            Cal(26) = dbReader("tb2_J4503")
                        End If
                        '26（第４段階） = tb2.J4504
                        If Not IsDBNull(dbReader("tb2_J4504")) Then
                            Cal(27) = dbReader("tb2_J4504")
                        End If
                        '27（第５段階） = tb2.J4505
                        If Not IsDBNull(dbReader("tb2_J4505")) Then
                            Cal(28) = dbReader("tb2_J4505")
                        End If
                        '28（第７段階） = tb2.J4508
                        If Not IsDBNull(dbReader("tb2_J4508")) Then
                            Cal(29) = dbReader("tb2_J4508")
                        End If
                        '29（第８段階） = tb2.J4509
                        If Not IsDBNull(dbReader("tb2_J4509")) Then
                            Cal(30) = dbReader("tb2_J4509")
                        End If
                    End If
                    ' Val parses the leading number of each string as a Double, and the result is
                    ' widened to Decimal. The names are shifted by one, so CALn holds Cal(n-1);
                    ' for example CAL18 is Cal(17), the tb2 J3501 figure.
                    Dim CAL01 As Decimal = Val(Cal(0))
                    Dim CAL02 As Decimal = Val(Cal(1))
                    Dim CAL03 As Decimal = Val(Cal(2))
                    Dim CAL04 As Decimal = Val(Cal(3))
                    Dim CAL05 As Decimal = Val(Cal(4))
                    Dim CAL06 As Decimal = Val(Cal(5))
                    Dim CAL07 As Decimal = Val(Cal(6))
                    Dim CAL08 As Decimal = Val(Cal(7))
                    Dim CAL09 As Decimal = Val(Cal(8))
                    Dim CAL10 As Decimal = Val(Cal(9))
                    Dim CAL11 As Decimal = Val(Cal(10))
                    Dim CAL12 As Decimal = Val(Cal(11))
                    Dim CAL13 As Decimal = Val(Cal(12))
                    Dim CAL14 As Decimal = Val(Cal(13))
                    Dim CAL15 As Decimal = Val(Cal(14))
                    Dim CAL16 As Decimal = Val(Cal(15))
                    Dim CAL17 As Decimal = Val(Cal(16))
                    Dim CAL18 As Decimal = Val(Cal(17))
                    Dim CAL19 As Decimal = Val(Cal(18))
                    Dim CAL20 As Decimal = Val(Cal(19))
                    Dim CAL21 As Decimal = Val(Cal(20))
                    Dim CAL22 As Decimal = Val(Cal(21))
                    Dim CAL23 As Decimal = Val(Cal(22))
                    Dim CAL24 As Decimal = Val(Cal(23))
                    Dim CAL25 As Decimal = Val(Cal(24))
                    Dim CAL26 As Decimal = Val(Cal(25))
                    Dim CAL27 As Decimal = Val(Cal(26))
                    Dim CAL28 As Decimal = Val(Cal(27))
                    Dim CAL29 As Decimal = Val(Cal(28))
                    Dim CAL30 As Decimal = Val(Cal(29))
                    Dim CAL31 As Decimal = Val(Cal(30))

                    ' OUTCNT lives outside this method and is incremented before writing. Each
                    ' reader row therefore lands in the HJERRW column whose index equals the new
                    ' count; a count of 5 before the row puts it in column 6.
                    OUTCNT += 1

                    ' ReDim Preserve may only resize the last dimension. The first dimension stays
                    ' at 0 to 400 (item slots), and the second grows by one column per row while
                    ' keeping columns written by earlier rows or calls.
                    ReDim Preserve HJERRW(400, OUTCNT)

                    ' Slots 0 to 3 identify the row: year, month, prefecture number and insurer
                    ' number, copied from tb1.
                    HJERRW(0, OUTCNT) = dbReader("tb1_NENDO")            '  ＮＥＮＤＯ
                    ' A missing month is stored as an empty string rather than DBNull.
                    If Not IsDBNull(dbReader("tb1_TUKI")) Then
                        HJERRW(1, OUTCNT) = dbReader("tb1_TUKI")             '  対象月
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = dbReader("tb1_TCD")              '  NNNN
                    HJERRW(3, OUTCNT) = dbReader("tb1_HCD")              '  SCD

                    '値が一致しないときは
                    Dim KEY As String = "EJ74A"
                    ' g区分 chooses the key prefix for the check codes, plus the number and form
                    ' title in slots 4 and 5. "7411" to "741A" map to EJ74A to EJ74K (no EJ74F)
                    ' and to 554 to 572 in steps of 2. For example, "7414" gives EJ74D, 560 and
                    ' その１－４.
                    Select Case g区分
                        Case "7411"
                            KEY = "EJ74A"
                            HJERRW(4, OUTCNT) = 554
                            HJERRW(5, OUTCNT) = "様式第７－４（その１－１）"
                        Case "7412"
                            KEY = "EJ74B"
                            HJERRW(4, OUTCNT) = 556
                            HJERRW(5, OUTCNT) = "様式第７－４（その１－２）"
                        Case "7413"
                            KEY = "EJ74C"
                            HJERRW(4, OUTCNT) = 558
                            HJERRW(5, OUTCNT) = "様式第７－４（その１－３）"
                        Case "7414"
                            KEY = "EJ74D"
                            HJERRW(4, OUTCNT) = 560
                            HJERRW(5, OUTCNT) = "様式第７－４（その１－４）"
                        Case "7415"
                            KEY = "EJ74E"
                            HJERRW(4, OUTCNT) = 562
                            HJERRW(5, OUTCNT) = "様式第７－４（その１－５）"
                        Case "7416"
                            KEY = "EJ74G"
                            HJERRW(4, OUTCNT) = 564
                            HJERRW(5, OUTCNT) = "様式第７－４（その１－６）"
                        Case "7417"
                            KEY = "EJ74H"
                            HJERRW(4, OUTCNT) = 566
                            HJERRW(5, OUTCNT) = "様式第７－４（その１－７）"
                        Case "7418"
                            KEY = "EJ74I"
                            HJERRW(4, OUTCNT) = 568
                            HJERRW(5, OUTCNT) = "様式第７－４（その１－８）"
                        Case "7419"
                            KEY = "EJ74J"
                            HJERRW(4, OUTCNT) = 570
                            HJERRW(5, OUTCNT) = "様式第７－４（その１－９）"
                        Case "741A"
                            KEY = "EJ74K"
                            HJERRW(4, OUTCNT) = 572
                            HJERRW(5, OUTCNT) = "様式第７－４（その１－１０）"
                        ' For any other g区分, slots 4 and 5 are blank while KEY keeps its initial
                        ' EJ74A, so the codes below still carry that prefix.
                        Case Else
                            HJERRW(4, OUTCNT) = ""
                            HJERRW(5, OUTCNT) = ""
                    End Select

                    ' Each check uses four slots 80 apart: code at n, reported tb1 value at n+80,
                    ' comparison value at n+160 and mark at n+240. The code suffix is n-5, so slot
                    ' 6 is check 01 (using slots 86, 166 and 246) and slot 63 is check 58.
                    HJERRW(6, OUTCNT) = KEY & "01"
                    ' Only this check keeps eight decimal places; the others use "#,0", which
                    ' shows 1234567 as 1,234,567.
                    HJERRW(86, OUTCNT) = (Val(dbReader("tb1_J0001") + 0)).ToString("#,0.00000000")
                    HJERRW(166, OUTCNT) = (Val(CAL01)).ToString("#,0.00000000")
                    ' Every mark compares the unformatted values, not the display strings. Equal
                    ' gives ○ and anything else gives ×, so a difference hidden by display
                    ' rounding still produces ×.
                    HJERRW(246, OUTCNT) = If(dbReader("tb1_J0001") + 0 = CAL01, "○", "×")

                    HJERRW(7, OUTCNT) = KEY & "02"
                    HJERRW(87, OUTCNT) = (Val(dbReader("tb1_J0021") + 0)).ToString("#,0")
                    HJERRW(167, OUTCNT) = (Val(CAL02)).ToString("#,0")
                    HJERRW(247, OUTCNT) = If(dbReader("tb1_J0021") + 0 = CAL02, "○", "×")

                    HJERRW(8, OUTCNT) = KEY & "03"
                    HJERRW(88, OUTCNT) = (Val(dbReader("tb1_J0022") + 0)).ToString("#,0")
                    HJERRW(168, OUTCNT) = (Val(CAL03)).ToString("#,0")
                    HJERRW(248, OUTCNT) = If(dbReader("tb1_J0022") + 0 = CAL03, "○", "×")

                    HJERRW(9, OUTCNT) = KEY & "04"
                    HJERRW(89, OUTCNT) = (Val(dbReader("tb1_J0023") + 0)).ToString("#,0")
                    HJERRW(169, OUTCNT) = (Val(CAL04)).ToString("#,0")
                    HJERRW(249, OUTCNT) = If(dbReader("tb1_J0023") + 0 = CAL04, "○", "×")

                    ' Slot 10 (check 05) is written as four empty strings, so that check has no
                    ' code, values or mark.
                    HJERRW(10, OUTCNT) = ""
                    HJERRW(90, OUTCNT) = ""
                    HJERRW(170, OUTCNT) = ""
                    HJERRW(250, OUTCNT) = ""

                    ' From here CAL05 onward are consumed in order: tb1 J0025, J0026, J0027, J0028
                    ' and J0029 meet Cal(4) to Cal(8), which hold tb2 J1504, J1505, J1506, J1508
                    ' and J1509.
                    HJERRW(11, OUTCNT) = KEY & "06"
                    HJERRW(91, OUTCNT) = (Val(dbReader("tb1_J0025") + 0)).ToString("#,0")
                    HJERRW(171, OUTCNT) = (Val(CAL05)).ToString("#,0")
                    HJERRW(251, OUTCNT) = If(dbReader("tb1_J0025") + 0 = CAL05, "○", "×")

                    HJERRW(12, OUTCNT) = KEY & "07"
                    HJERRW(92, OUTCNT) = (Val(dbReader("tb1_J0026") + 0)).ToString("#,0")
                    HJERRW(172, OUTCNT) = (Val(CAL06)).ToString("#,0")
                    HJERRW(252, OUTCNT) = If(dbReader("tb1_J0026") + 0 = CAL06, "○", "×")

                    HJERRW(13, OUTCNT) = KEY & "08"
                    HJERRW(93, OUTCNT) = (Val(dbReader("tb1_J0027") + 0)).ToString("#,0")
                    HJERRW(173, OUTCNT) = (Val(CAL07)).ToString("#,0")
                    HJERRW(253, OUTCNT) = If(dbReader("tb1_J0027") + 0 = CAL07, "○", "×")

                    HJERRW(14, OUTCNT) = KEY & "09"
                    HJERRW(94, OUTCNT) = (Val(dbReader("tb1_J0028") + 0)).ToString("#,0")
                    HJERRW(174, OUTCNT) = (Val(CAL08)).ToString("#,0")
                    HJERRW(254, OUTCNT) = If(dbReader("tb1_J0028") + 0 = CAL08, "○", "×")

                    HJERRW(15, OUTCNT) = KEY & "10"
                    HJERRW(95, OUTCNT) = (Val(dbReader("tb1_J0029") + 0)).ToString("#,0")
                    HJERRW(175, OUTCNT) = (Val(CAL09)).ToString("#,0")
                    HJERRW(255, OUTCNT) = If(dbReader("tb1_J0029") + 0 = CAL09, "○", "×")

                    ' Checks 11 to 13 and 15 to 19 pair tb1 J0041–J0043 and J0045–J0049 with CAL10
                    ' to CAL17, the J25xx figures, in the same order.
                    HJERRW(16, OUTCNT) = KEY & "11"
                    HJERRW(96, OUTCNT) = (Val(dbReader("tb1_J0041") + 0)).ToString("#,0")
                    HJERRW(176, OUTCNT) = (Val(CAL10)).ToString("#,0")
                    HJERRW(256, OUTCNT) = If(dbReader("tb1_J0041") + 0 = CAL10, "○", "×")

                    HJERRW(17, OUTCNT) = KEY & "12"
                    HJERRW(97, OUTCNT) = (Val(dbReader("tb1_J0042") + 0)).ToString("#,0")
                    HJERRW(177, OUTCNT) = (Val(CAL11)).ToString("#,0")
                    HJERRW(257, OUTCNT) = If(dbReader("tb1_J0042") + 0 = CAL11, "○", "×")

                    HJERRW(18, OUTCNT) = KEY & "13"
                    HJERRW(98, OUTCNT) = (Val(dbReader("tb1_J0043") + 0)).ToString("#,0")
                    HJERRW(178, OUTCNT) = (Val(CAL12)).ToString("#,0")
                    HJERRW(258, OUTCNT) = If(dbReader("tb1_J0043") + 0 = CAL12, "○", "×")

                    ' Slot 19 (check 14) is left empty in all four places, like slot 10.
                    HJERRW(19, OUTCNT) = ""                                 '    ③
                    HJERRW(99, OUTCNT) = ""
                    HJERRW(179, OUTCNT) = ""
                    HJERRW(259, OUTCNT) = ""

                    HJERRW(20, OUTCNT) = KEY & "15"
                    HJERRW(100, OUTCNT) = (Val(dbReader("tb1_J0045") + 0)).ToString("#,0")
                    HJERRW(180, OUTCNT) = (Val(CAL13)).ToString("#,0")
                    HJERRW(260, OUTCNT) = If(dbReader("tb1_J0045") + 0 = CAL13, "○", "×")

                    HJERRW(21, OUTCNT) = KEY & "16"
                    HJERRW(101, OUTCNT) = (Val(dbReader("tb1_J0046") + 0)).ToString("#,0")
                    HJERRW(181, OUTCNT) = (Val(CAL14)).ToString("#,0")
                    HJERRW(261, OUTCNT) = If(dbReader("tb1_J0046") + 0 = CAL14, "○", "×")

                    HJERRW(22, OUTCNT) = KEY & "17"
                    HJERRW(102, OUTCNT) = (Val(dbReader("tb1_J0047") + 0)).ToString("#,0")
                    HJERRW(182, OUTCNT) = (Val(CAL15)).ToString("#,0")
                    HJERRW(262, OUTCNT) = If(dbReader("tb1_J0047") + 0 = CAL15, "○", "×")

                    HJERRW(23, OUTCNT) = KEY & "18"
                    HJERRW(103, OUTCNT) = (Val(dbReader("tb1_J0048") + 0)).ToString("#,0")
                    HJERRW(183, OUTCNT) = (Val(CAL16)).ToString("#,0")
                    HJERRW(263, OUTCNT) = If(dbReader("tb1_J0048") + 0 = CAL16, "○", "×")

                    HJERRW(24, OUTCNT) = KEY & "19"
                    HJERRW(104, OUTCNT) = (Val(dbReader("tb1_J0049") + 0)).ToString("#,0")
                    HJERRW(184, OUTCNT) = (Val(CAL17)).ToString("#,0")
                    HJERRW(264, OUTCNT) = If(dbReader("tb1_J0049") + 0 = CAL17, "○", "×")

                    ' Checks 20 to 24 only test that a tb1 figure is not negative. The comparison
                    ' column shows 0, and the mark is ○ for 0 or more and △ for a negative value.
                    HJERRW(25, OUTCNT) = KEY & "20"
                    HJERRW(105, OUTCNT) = (Val(dbReader("tb1_J0013") + 0)).ToString("#,0")
                    HJERRW(185, OUTCNT) = (Val(0)).ToString("#,0")
                    HJERRW(265, OUTCNT) = If(dbReader("tb1_J0013") + 0 >= 0, "○", "△")

                    HJERRW(26, OUTCNT) = KEY & "21"
                    HJERRW(106, OUTCNT) = (Val(dbReader("tb1_J0023") + 0)).ToString("#,0")
                    HJERRW(186, OUTCNT) = (Val(0)).ToString("#,0")
                    HJERRW(266, OUTCNT) = If(dbReader("tb1_J0023") + 0 >= 0, "○", "△")

                    HJERRW(27, OUTCNT) = KEY & "22"
                    HJERRW(107, OUTCNT) = (Val(dbReader("tb1_J0033") + 0)).ToString("#,0")
                    HJERRW(187, OUTCNT) = (Val(0)).ToString("#,0")
                    HJERRW(267, OUTCNT) = If(dbReader("tb1_J0033") + 0 >= 0, "○", "△")

                    HJERRW(28, OUTCNT) = KEY & "23"
                    HJERRW(108, OUTCNT) = (Val(dbReader("tb1_J0043") + 0)).ToString("#,0")
                    HJERRW(188, OUTCNT) = (Val(0)).ToString("#,0")
                    HJERRW(268, OUTCNT) = If(dbReader("tb1_J0043") + 0 >= 0, "○", "△")

                    HJERRW(29, OUTCNT) = KEY & "24"
                    HJERRW(109, OUTCNT) = (Val(dbReader("tb1_J0053") + 0)).ToString("#,0")
                    HJERRW(189, OUTCNT) = (Val(0)).ToString("#,0")
                    HJERRW(269, OUTCNT) = If(dbReader("tb1_J0053") + 0 >= 0, "○", "△")

                    ' Checks 25 to 29 require a J00x1 column to be at least its J00x7 column. For
                    ' example, J0011 = 12 with J0017 = 12 gives ○, while J0011 = 11 gives △.
                    HJERRW(30, OUTCNT) = KEY & "25"
                    HJERRW(110, OUTCNT) = (Val(dbReader("tb1_J0011") + 0)).ToString("#,0")
                    HJERRW(190, OUTCNT) = (Val(dbReader("tb1_J0017") + 0)).ToString("#,0")
                    HJERRW(270, OUTCNT) = If(dbReader("tb1_J0011") + 0 >= dbReader("tb1_J0017") + 0, "○", "△")

                    HJERRW(31, OUTCNT) = KEY & "26"
                    HJERRW(111, OUTCNT) = (Val(dbReader("tb1_J0021") + 0)).ToString("#,0")
                    HJERRW(191, OUTCNT) = (Val(dbReader("tb1_J0027") + 0)).ToString("#,0")
                    HJERRW(271, OUTCNT) = If(dbReader("tb1_J0021") + 0 >= dbReader("tb1_J0027") + 0, "○", "△")

                    HJERRW(32, OUTCNT) = KEY & "27"
                    HJERRW(112, OUTCNT) = (Val(dbReader("tb1_J0031") + 0)).ToString("#,0")
                    HJERRW(192, OUTCNT) = (Val(dbReader("tb1_J0037") + 0)).ToString("#,0")
                    HJERRW(272, OUTCNT) = If(dbReader("tb1_J0031") + 0 >= dbReader("tb1_J0037") + 0, "○", "△")

                    HJERRW(33, OUTCNT) = KEY & "28"
                    HJERRW(113, OUTCNT) = (Val(dbReader("tb1_J0041") + 0)).ToString("#,0")
                    HJERRW(193, OUTCNT) = (Val(dbReader("tb1_J0047") + 0)).ToString("#,0")
                    HJERRW(273, OUTCNT) = If(dbReader("tb1_J0041") + 0 >= dbReader("tb1_J0047") + 0, "○", "△")

                    HJERRW(34, OUTCNT) = KEY & "29"
                    HJERRW(114, OUTCNT) = (Val(dbReader("tb1_J0051") + 0)).ToString("#,0")
                    HJERRW(194, OUTCNT) = (Val(dbReader("tb1_J0057") + 0)).ToString("#,0")
                    HJERRW(274, OUTCNT) = If(dbReader("tb1_J0051") + 0 >= dbReader("tb1_J0057") + 0, "○", "△")

                    ' Checks 30 to 36 compare tb1 J0081, J0082, J0083, J0085, J0086, J0088 and
                    ' J0089 with CAL18 to CAL24, the J35xx figures, marking ○ or ×.
                    HJERRW(35, OUTCNT) = KEY & "30"
                    HJERRW(115, OUTCNT) = (Val(dbReader("tb1_J0081") + 0)).ToString("#,0")
                    HJERRW(195, OUTCNT) = (Val(CAL18)).ToString("#,0")
                    HJERRW(275, OUTCNT) = If(dbReader("tb1_J0081") + 0 = CAL18, "○", "×")

                    HJERRW(36, OUTCNT) = KEY & "31"
                    HJERRW(116, OUTCNT) = (Val(dbReader("tb1_J0082") + 0)).ToString("#,0")
                    HJERRW(196, OUTCNT) = (Val(CAL19)).ToString("#,0")
                    HJERRW(276, OUTCNT) = If(dbReader("tb1_J0082") + 0 = CAL19, "○", "×")

                    HJERRW(37, OUTCNT) = KEY & "32"
                    HJERRW(117, OUTCNT) = (Val(dbReader("tb1_J0083") + 0)).ToString("#,0")
                    HJERRW(197, OUTCNT) = (Val(CAL20)).ToString("#,0")
                    HJERRW(277, OUTCNT) = If(dbReader("tb1_J0083") + 0 = CAL20, "○", "×")

                    HJERRW(38, OUTCNT) = KEY & "33"
                    HJERRW(118, OUTCNT) = (Val(dbReader("tb1_J0085") + 0)).ToString("#,0")
                    HJERRW(198, OUTCNT) = (Val(CAL21)).ToString("#,0")
                    HJERRW(278, OUTCNT) = If(dbReader("tb1_J0085") + 0 = CAL21, "○", "×")

                    HJERRW(39, OUTCNT) = KEY & "34"
                    HJERRW(119, OUTCNT) = (Val(dbReader("tb1_J0086") + 0)).ToString("#,0")
                    HJERRW(199, OUTCNT) = (Val(CAL22)).ToString("#,0")
                    HJERRW(279, OUTCNT) = If(dbReader("tb1_J0086") + 0 = CAL22, "○", "×")

                    HJERRW(40, OUTCNT) = KEY & "35"
                    HJERRW(120, OUTCNT) = (Val(dbReader("tb1_J0088") + 0)).ToString("#,0")
                    HJERRW(200, OUTCNT) = (Val(CAL23)).ToString("#,0")
                    HJERRW(280, OUTCNT) = If(dbReader("tb1_J0088") + 0 = CAL23, "○", "×")

                    HJERRW(41, OUTCNT) = KEY & "36"
                    HJERRW(121, OUTCNT) = (Val(dbReader("tb1_J0089") + 0)).ToString("#,0")
                    HJERRW(201, OUTCNT) = (Val(CAL24)).ToString("#,0")
                    HJERRW(281, OUTCNT) = If(dbReader("tb1_J0089") + 0 = CAL24, "○", "×")

                    ' Checks 37 to 43 do the same for tb1 J0101 to J0109 (no J0104 or J0107)
                    ' against CAL25 to CAL31, the J45xx figures.
                    HJERRW(42, OUTCNT) = KEY & "37"
                    HJERRW(122, OUTCNT) = (Val(dbReader("tb1_J0101") + 0)).ToString("#,0")
                    HJERRW(202, OUTCNT) = (Val(CAL25)).ToString("#,0")
                    HJERRW(282, OUTCNT) = If(dbReader("tb1_J0101") + 0 = CAL25, "○", "×")

                    HJERRW(43, OUTCNT) = KEY & "38"
                    HJERRW(123, OUTCNT) = (Val(dbReader("tb1_J0102") + 0)).ToString("#,0")
                    HJERRW(203, OUTCNT) = (Val(CAL26)).ToString("#,0")
                    HJERRW(283, OUTCNT) = If(dbReader("tb1_J0102") + 0 = CAL26, "○", "×")

                    HJERRW(44, OUTCNT) = KEY & "39"
                    HJERRW(124, OUTCNT) = (Val(dbReader("tb1_J0103") + 0)).ToString("#,0")
                    HJERRW(204, OUTCNT) = (Val(CAL27)).ToString("#,0")
                    HJERRW(284, OUTCNT) = If(dbReader("tb1_J0103") + 0 = CAL27, "○", "×")

                    HJERRW(45, OUTCNT) = KEY & "40"
                    HJERRW(125, OUTCNT) = (Val(dbReader("tb1_J0105") + 0)).ToString("#,0")
                    HJERRW(205, OUTCNT) = (Val(CAL28)).ToString("#,0")
                    HJERRW(285, OUTCNT) = If(dbReader("tb1_J0105") + 0 = CAL28, "○", "×")

                    HJERRW(46, OUTCNT) = KEY & "41"
                    HJERRW(126, OUTCNT) = (Val(dbReader("tb1_J0106") + 0)).ToString("#,0")
                    HJERRW(206, OUTCNT) = (Val(CAL29)).ToString("#,0")
                    HJERRW(286, OUTCNT) = If(dbReader("tb1_J0106") + 0 = CAL29, "○", "×")

                    HJERRW(47, OUTCNT) = KEY & "42"
                    HJERRW(127, OUTCNT) = (Val(dbReader("tb1_J0108") + 0)).ToString("#,0")
                    HJERRW(207, OUTCNT) = (Val(CAL30)).ToString("#,0")
                    HJERRW(287, OUTCNT) = If(dbReader("tb1_J0108") + 0 = CAL30, "○", "×")

                    HJERRW(48, OUTCNT) = KEY & "43"
                    HJERRW(128, OUTCNT) = (Val(dbReader("tb1_J0109") + 0)).ToString("#,0")
                    HJERRW(208, OUTCNT) = (Val(CAL31)).ToString("#,0")
                    HJERRW(288, OUTCNT) = If(dbReader("tb1_J0109") + 0 = CAL31, "○", "×")

                    ' Checks 44 to 48 receive a code only when both figures are non-zero. Values
                    ' and mark are written regardless, so a pair containing a zero shows numbers
                    ' and a mark under an empty code. VB's And evaluates both sides.
                    HJERRW(49, OUTCNT) = If((dbReader("tb1_J0071") + 0 <> 0) And (dbReader("tb1_J0072") + 0 <> 0), KEY & "44", "")
                    HJERRW(129, OUTCNT) = (Val(dbReader("tb1_J0071") + 0)).ToString("#,0")
                    HJERRW(209, OUTCNT) = (Val(dbReader("tb1_J0072") + 0)).ToString("#,0")
                    ' The mark needs the first figure strictly greater than the second: 5 against
                    ' 5 gives △, while 6 against 5 gives ○.
                    HJERRW(289, OUTCNT) = If(dbReader("tb1_J0071") + 0 > dbReader("tb1_J0072") + 0, "○", "△")

                    HJERRW(50, OUTCNT) = If((dbReader("tb1_J0081") + 0 <> 0) And (dbReader("tb1_J0082") + 0 <> 0), KEY & "45", "")
                    HJERRW(130, OUTCNT) = (Val(dbReader("tb1_J0081") + 0)).ToString("#,0")
                    HJERRW(210, OUTCNT) = (Val(dbReader("tb1_J0082") + 0)).ToString("#,0")
                    HJERRW(290, OUTCNT) = If(dbReader("tb1_J0081") + 0 > dbReader("tb1_J0082") + 0, "○", "△")

                    HJERRW(51, OUTCNT) = If((dbReader("tb1_J0091") + 0 <> 0) And (dbReader("tb1_J0092") + 0 <> 0), KEY & "46", "")
                    HJERRW(131, OUTCNT) = (Val(dbReader("tb1_J0091") + 0)).ToString("#,0")
                    HJERRW(211, OUTCNT) = (Val(dbReader("tb1_J0092") + 0)).ToString("#,0")
                    HJERRW(291, OUTCNT) = If(dbReader("tb1_J0091") + 0 > dbReader("tb1_J0092") + 0, "○", "△")

                    HJERRW(52, OUTCNT) = If((dbReader("tb1_J0101") + 0 <> 0) And (dbReader("tb1_J0102") + 0 <> 0), KEY & "47", "")
                    HJERRW(132, OUTCNT) = (Val(dbReader("tb1_J0101") + 0)).ToString("#,0")
                    HJERRW(212, OUTCNT) = (Val(dbReader("tb1_J0102") + 0)).ToString("#,0")
                    HJERRW(292, OUTCNT) = If(dbReader("tb1_J0101") + 0 > dbReader("tb1_J0102") + 0, "○", "△")

                    HJERRW(53, OUTCNT) = If((dbReader("tb1_J0111") + 0 <> 0) And (dbReader("tb1_J0112") + 0 <> 0), KEY & "48", "")
                    HJERRW(133, OUTCNT) = (Val(dbReader("tb1_J0111") + 0)).ToString("#,0")
                    HJERRW(213, OUTCNT) = (Val(dbReader("tb1_J0112") + 0)).ToString("#,0")
                    HJERRW(293, OUTCNT) = If(dbReader("tb1_J0111") + 0 > dbReader("tb1_J0112") + 0, "○", "△")

                    ' Checks 49 and 50 test a total against the sum of four parts. For example,
                    ' J0061 = 10, J0121 = 20, J0151 = 30 and J0181 = 40 sum to 100, so J0191 = 100
                    ' gives ○ and any other value gives ×.
                    HJERRW(54, OUTCNT) = KEY & "49"
                    HJERRW(134, OUTCNT) = (Val(dbReader("tb1_J0191") + 0)).ToString("#,0")
                    HJERRW(214, OUTCNT) = (Val(dbReader("tb1_J0061") + dbReader("tb1_J0121") + dbReader("tb1_J0151") + dbReader("tb1_J0181") + 0)).ToString("#,0")
                    HJERRW(294, OUTCNT) = If(dbReader("tb1_J0191") + 0 = dbReader("tb1_J0061") + dbReader("tb1_J0121") + dbReader("tb1_J0151") + dbReader("tb1_J0181") + 0, "○", "×")

                    ' Check 50 applies the same sum rule to the second-column set: J0192 against
                    ' J0062 + J0122 + J0152 + J0182.
                    HJERRW(55, OUTCNT) = KEY & "50"
                    HJERRW(135, OUTCNT) = (Val(dbReader("tb1_J0192") + 0)).ToString("#,0")
                    HJERRW(215, OUTCNT) = (Val(dbReader("tb1_J0062") + dbReader("tb1_J0122") + dbReader("tb1_J0152") + dbReader("tb1_J0182") + 0)).ToString("#,0")
                    HJERRW(295, OUTCNT) = If(dbReader("tb1_J0192") + 0 = dbReader("tb1_J0062") + dbReader("tb1_J0122") + dbReader("tb1_J0152") + dbReader("tb1_J0182") + 0, "○", "×")

                    ' Checks 51 to 54 are the same non-negative test as checks 20 to 24, applied
                    ' to J0133, J0143, J0163 and J0173.
                    HJERRW(56, OUTCNT) = KEY & "51"
                    HJERRW(136, OUTCNT) = (Val(dbReader("tb1_J0133") + 0)).ToString("#,0")
                    HJERRW(216, OUTCNT) = (Val(0)).ToString("#,0")
                    HJERRW(296, OUTCNT) = If(dbReader("tb1_J0133") + 0 >= 0, "○", "△")

                    HJERRW(57, OUTCNT) = KEY & "52"
                    HJERRW(137, OUTCNT) = (Val(dbReader("tb1_J0143") + 0)).ToString("#,0")
                    HJERRW(217, OUTCNT) = (Val(0)).ToString("#,0")
                    HJERRW(297, OUTCNT) = If(dbReader("tb1_J0143") + 0 >= 0, "○", "△")

                    HJERRW(58, OUTCNT) = KEY & "53"
                    HJERRW(138, OUTCNT) = (Val(dbReader("tb1_J0163") + 0)).ToString("#,0")
                    HJERRW(218, OUTCNT) = (Val(0)).ToString("#,0")
                    HJERRW(298, OUTCNT) = If(dbReader("tb1_J0163") + 0 >= 0, "○", "△")

                    HJERRW(59, OUTCNT) = KEY & "54"
                    HJERRW(139, OUTCNT) = (Val(dbReader("tb1_J0173") + 0)).ToString("#,0")
                    HJERRW(219, OUTCNT) = (Val(0)).ToString("#,0")
                    HJERRW(299, OUTCNT) = If(dbReader("tb1_J0173") + 0 >= 0, "○", "△")

                    ' Checks 55 to 58 repeat the at-least rule of checks 25 to 29 for the
                    ' J01x1/J01x7 pairs. Slot 63 is the last code slot written, so this method
                    ' leaves slots 64 to 85 and their offset partners as they were.
                    HJERRW(60, OUTCNT) = KEY & "55"
                    HJERRW(140, OUTCNT) = (Val(dbReader("tb1_J0131") + 0)).ToString("#,0")
                    HJERRW(220, OUTCNT) = (Val(dbReader("tb1_J0137") + 0)).ToString("#,0")
                    HJERRW(300, OUTCNT) = If(dbReader("tb1_J0131") + 0 >= dbReader("tb1_J0137") + 0, "○", "△")

                    HJERRW(61, OUTCNT) = KEY & "56"
                    HJERRW(141, OUTCNT) = (Val(dbReader("tb1_J0141") + 0)).ToString("#,0")
                    HJERRW(221, OUTCNT) = (Val(dbReader("tb1_J0147") + 0)).ToString("#,0")
                    HJERRW(301, OUTCNT) = If(dbReader("tb1_J0141") + 0 >= dbReader("tb1_J0147") + 0, "○", "△")

                    HJERRW(62, OUTCNT) = KEY & "57"
                    HJERRW(142, OUTCNT) = (Val(dbReader("tb1_J0161") + 0)).ToString("#,0")
                    HJERRW(222, OUTCNT) = (Val(dbReader("tb1_J0167") + 0)).ToString("#,0")
                    HJERRW(302, OUTCNT) = If(dbReader("tb1_J0161") + 0 >= dbReader("tb1_J0167") + 0, "○", "△")

                    HJERRW(63, OUTCNT) = KEY & "58"
                    HJERRW(143, OUTCNT) = (Val(dbReader("tb1_J0171") + 0)).ToString("#,0")
                    HJERRW(223, OUTCNT) = (Val(dbReader("tb1_J0177") + 0)).ToString("#,0")
                    HJERRW(303, OUTCNT) = If(dbReader("tb1_J0171") + 0 >= dbReader("tb1_J0177") + 0, "○", "△")
                Loop
            End If

            ' The reader is disposed once all rows are read and the variable is cleared, so the
            ' Finally block skips a second Dispose on the normal path.
            dbReader.Dispose()
            dbReader = Nothing

            ' Reached only after every returned row has been appended to HJERRW.
            Return True
        Catch ex As Exception
            ' Wraps any failure, from the query or from reading and converting a column, in a new
            ' exception. Its message starts with the method name and g区分, and the original is kept
            ' as InnerException.
            Throw New Exception("J070411CHK(" & g区分 & ") " & ex.Message, ex)
        Finally
            ' After an exception the reader is still set, so it is disposed here before the
            ' wrapped exception propagates.
            If dbReader IsNot Nothing Then
                dbReader.Dispose()
            End If
        End Try
    End Function
End Class
