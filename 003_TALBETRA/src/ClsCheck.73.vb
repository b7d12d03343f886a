' Reads the form figures for one year and prefecture from JISY093, left-joined to JISY08F42C on
' year, prefecture and insurer code, and turns every returned row into one column of check results
' in the two-dimensional array HJERRW. For each row the code copies the joined tb2 values into a
' string buffer, converts them to numbers and derives nine rounded ratios from tb1 value pairs. It
' then fills fixed rows of the column: six descriptive rows, then for each check slot an error
' code, the reported value, the value it is compared with and a verdict mark. HJERRW and OUTCNT
' are not declared here, so they keep their contents across calls: OUTCNT is raised and the array
' grown with ReDim Preserve before each row is written, which appends new columns after whatever
' earlier calls left. Database or conversion failures are rethrown with the method name prefixed,
' and the reader is disposed on both the normal and the failing path.
Option Explicit On

Imports System.Data.Odbc


Partial Public Class ClsCheck

    ''' <summary>
    ''' J07043　様式7-4(その3)(共通)
    ''' </summary>
    Public Function J07043CHK(ByVal g選択 As Integer) As Boolean

        ' Declared outside the Try so the Finally block can reach it; starting as Nothing lets
        ' Finally skip disposal when the query fails before a reader is returned.
        Dim dataReader As OdbcDataReader = Nothing
        Dim selSql As String = ""

        ' Every column is aliased with its table prefix, and all reader lookups below use these
        ' aliases; both tables carry a J0151 column, so the aliases are what keep tb1_J0151 and
        ' tb2_J0151 apart in the result.
        selSql = "SELECT "
        '--Start 20200414 Mod 欠番修正
        selSql += " tb1.NENDO As tb1_NENDO"
        ' TUKI is the only tb1 value below that is read with a DBNull check; the other tb1 columns
        ' go straight into arithmetic and comparisons.
        selSql += ", tb1.TUKI As tb1_TUKI"
        selSql += ", tb1.TCD As tb1_TCD"
        selSql += ", tb1.HCD As tb1_HCD"
        selSql += ", tb1.J0001 As tb1_J0001"
        selSql += ", tb1.J0011 As tb1_J0011"
        selSql += ", tb1.J0012 As tb1_J0012"
        selSql += ", tb1.J0013 As tb1_J0013"
        selSql += ", tb1.J0017 As tb1_J0017"
        selSql += ", tb1.J0021 As tb1_J0021"
        selSql += ", tb1.J0022 As tb1_J0022"
        selSql += ", tb1.J0023 As tb1_J0023"
        selSql += ", tb1.J0025 As tb1_J0025"
        selSql += ", tb1.J0026 As tb1_J0026"
        selSql += ", tb1.J0027 As tb1_J0027"
        selSql += ", tb1.J0028 As tb1_J0028"
        selSql += ", tb1.J0029 As tb1_J0029"
        selSql += ", tb1.J0031 As tb1_J0031"
        selSql += ", tb1.J0032 As tb1_J0032"
        selSql += ", tb1.J0033 As tb1_J0033"
        selSql += ", tb1.J0037 As tb1_J0037"
        selSql += ", tb1.J0041 As tb1_J0041"
        selSql += ", tb1.J0042 As tb1_J0042"
        selSql += ", tb1.J0043 As tb1_J0043"
        selSql += ", tb1.J0045 As tb1_J0045"
        selSql += ", tb1.J0046 As tb1_J0046"
        selSql += ", tb1.J0047 As tb1_J0047"
        selSql += ", tb1.J0048 As tb1_J0048"
        selSql += ", tb1.J0049 As tb1_J0049"
        selSql += ", tb1.J0051 As tb1_J0051"
        selSql += ", tb1.J0052 As tb1_J0052"
        selSql += ", tb1.J0053 As tb1_J0053"
        selSql += ", tb1.J0057 As tb1_J0057"
        selSql += ", tb1.J0061 As tb1_J0061"
        selSql += ", tb1.J0062 As tb1_J0062"
        selSql += ", tb1.J0071 As tb1_J0071"
        selSql += ", tb1.J0072 As tb1_J0072"
        selSql += ", tb1.J0081 As tb1_J0081"
        selSql += ", tb1.J0082 As tb1_J0082"
        selSql += ", tb1.J0083 As tb1_J0083"
        selSql += ", tb1.J0085 As tb1_J0085"
        selSql += ", tb1.J0086 As tb1_J0086"
        selSql += ", tb1.J0088 As tb1_J0088"
        selSql += ", tb1.J0089 As tb1_J0089"
        selSql += ", tb1.J0091 As tb1_J0091"
        selSql += ", tb1.J0092 As tb1_J0092"
        selSql += ", tb1.J0101 As tb1_J0101"
        selSql += ", tb1.J0102 As tb1_J0102"
        selSql += ", tb1.J0103 As tb1_J0103"
        selSql += ", tb1.J0105 As tb1_J0105"
        selSql += ", tb1.J0106 As tb1_J0106"
        selSql += ", tb1.J0108 As tb1_J0108"
        selSql += ", tb1.J0109 As tb1_J0109"
        selSql += ", tb1.J0111 As tb1_J0111"
        selSql += ", tb1.J0112 As tb1_J0112"
        selSql += ", tb1.J0121 As tb1_J0121"
        selSql += ", tb1.J0122 As tb1_J0122"
        selSql += ", tb1.J0131 As tb1_J0131"
        selSql += ", tb1.J0132 As tb1_J0132"
        selSql += ", tb1.J0133 As tb1_J0133"
        selSql += ", tb1.J0137 As tb1_J0137"
        selSql += ", tb1.J0141 As tb1_J0141"
        selSql += ", tb1.J0142 As tb1_J0142"
        selSql += ", tb1.J0143 As tb1_J0143"
        selSql += ", tb1.J0147 As tb1_J0147"
        selSql += ", tb1.J0151 As tb1_J0151"
        selSql += ", tb1.J0152 As tb1_J0152"
        selSql += ", tb1.J0161 As tb1_J0161"
        selSql += ", tb1.J0162 As tb1_J0162"
        selSql += ", tb1.J0163 As tb1_J0163"
        selSql += ", tb1.J0167 As tb1_J0167"
        selSql += ", tb1.J0171 As tb1_J0171"
        selSql += ", tb1.J0172 As tb1_J0172"
        selSql += ", tb1.J0173 As tb1_J0173"
        selSql += ", tb1.J0177 As tb1_J0177"
        selSql += ", tb1.J0181 As tb1_J0181"
        selSql += ", tb1.J0182 As tb1_J0182"
        selSql += ", tb1.J0191 As tb1_J0191"
        selSql += ", tb1.J0192 As tb1_J0192"
        '--End 20200414 Mod
        selSql += ", tb2.J0151 As tb2_J0151"
        ' Together with tb2_J0151 just above, these thirty-one columns are copied in this exact
        ' order into strKMTMP(0) to strKMTMP(30) and from there into I820_10 to I820_40, so adding
        ' or removing a column here means shifting those indexes together.
        selSql += ", tb2.J1501 As tb2_J1501"
        selSql += ", tb2.J1502 As tb2_J1502"
        selSql += ", tb2.J1503 As tb2_J1503"
        selSql += ", tb2.J1504 As tb2_J1504"
        selSql += ", tb2.J1505 As tb2_J1505"
        selSql += ", tb2.J1506 As tb2_J1506"
        selSql += ", tb2.J1508 As tb2_J1508"
        selSql += ", tb2.J1509 As tb2_J1509"
        selSql += ", tb2.J2501 As tb2_J2501"
        selSql += ", tb2.J2502 As tb2_J2502"
        selSql += ", tb2.J2503 As tb2_J2503"
        selSql += ", tb2.J2504 As tb2_J2504"
        selSql += ", tb2.J2505 As tb2_J2505"
        selSql += ", tb2.J2506 As tb2_J2506"
        selSql += ", tb2.J2508 As tb2_J2508"
        selSql += ", tb2.J2509 As tb2_J2509"
        selSql += ", tb2.J3501 As tb2_J3501"
        selSql += ", tb2.J3502 As tb2_J3502"
        selSql += ", tb2.J3503 As tb2_J3503"
        selSql += ", tb2.J3504 As tb2_J3504"
        selSql += ", tb2.J3505 As tb2_J3505"
        selSql += ", tb2.J3508 As tb2_J3508"
        selSql += ", tb2.J3509 As tb2_J3509"
        selSql += ", tb2.J4501 As tb2_J4501"
        selSql += ", tb2.J4502 As tb2_J4502"
        selSql += ", tb2.J4503 As tb2_J4503"
        selSql += ", tb2.J4504 As tb2_J4504"
        selSql += ", tb2.J4505 As tb2_J4505"
        selSql += ", tb2.J4508 As tb2_J4508"
        selSql += ", tb2.J4509 As tb2_J4509"
        ' JISY093 supplies the row set; each of its rows that passes the filter becomes one result
        ' column.
        selSql += " FROM JISY093 As tb1 "
        ' A LEFT JOIN keeps tb1 rows that have no matching tb2 row; for those rows every tb2_
        ' column comes back as DBNull, which the IsDBNull checks below turn into the buffer
        ' default "0".
        selSql += " LEFT JOIN JISY08F42C As tb2"
        ' Rows are matched on year, prefecture and insurer code together; the month is not part of
        ' the key, so one tb2 row pairs with every tb1 row of the same year, prefecture and
        ' insurer.
        selSql += " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"
        ' The values are pasted into the text: gﾈﾝﾄﾞ as a quoted string, the prefecture and
        ' insurer numbers unquoted, and g選択 as a bare literal compared with 0 and 1. Since AND
        ' binds tighter than OR, the inner test reads (HCD = insurer AND g選択 = 0) OR (SEL = 1 AND
        ' g選択 = 1): with 0 only the current insurer matches, with 1 every insurer whose 保険者マスタ SEL
        ' is 1 matches, and any other value matches nothing. As numbers, 001 to 299 means 1 to
        ' 299.
        selSql += " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 001 AND 299 "

        ' Stays False only until the end of the Try; every failure is rethrown from the Catch, so
        ' a caller that receives a result always receives True, even when no rows matched.
        J07043CHK = False

        '2.データ取得処理

        Try

            '２－１　共通データ取得  

            '対象者のデータを取得する。（前月以降のデータ有り）
            '該当データ無し（分析表０件）の場合、次の処理に進む。 
            dataReader = dbj.ExecuteSql2(selSql)

            ' With no matching rows the loop is skipped, nothing is appended to HJERRW, OUTCNT
            ' stays unchanged and the method still returns True.
            If dataReader.HasRows = True Then

                '該当データ有り（分析表１件以上）の場合、
                '取得されたー被保険者特性データの該当データに対し、以下の２－２の条件をすべて満たす場合に、エラーリストに出力する。
                While dataReader.Read

                    Dim NENDO As Date = (dataReader("tb1_NENDO"))

                    '２－２　項目設定チェック
                    Dim strKMTMP(31) As String
                    ' I820_1 to I820_9 hold ratios of tb1 value pairs computed below; I820_10 to
                    ' I820_40 hold the thirty-one tb2 values, I820_n always coming from strKMTMP(n
                    ' - 10).
                    Dim I820_1 As Decimal, I820_2 As Decimal, I820_3 As Decimal, I820_4 As Decimal, I820_5 As Decimal, I820_6 As Decimal, I820_7 As Decimal, I820_8 As Decimal, I820_9 As Decimal
                    Dim I820_10 As Decimal, I820_11 As Decimal, I820_12 As Decimal, I820_13 As Decimal, I820_14 As Decimal, I820_15 As Decimal, I820_16 As Decimal, I820_17 As Decimal, I820_18 As Decimal
                    Dim I820_19 As Decimal, I820_20 As Decimal, I820_21 As Decimal, I820_22 As Decimal, I820_23 As Decimal, I820_24 As Decimal, I820_25 As Decimal, I820_26 As Decimal, I820_27 As Decimal
                    Dim I820_28 As Decimal, I820_29 As Decimal, I820_30 As Decimal
                    Dim I820_31 As Decimal, I820_32 As Decimal, I820_33 As Decimal, I820_34 As Decimal, I820_35 As Decimal, I820_36 As Decimal
                    Dim I820_37 As Decimal, I820_38 As Decimal, I820_39 As Decimal, I820_40 As Decimal

                    '初期化
                    For i = 0 To 31
                        ' Each buffer slot starts as "0" on every row, so a tb2 column that is
                        ' DBNull, including every tb2 column when the left join found no match, is
                        ' read back as 0.
                        strKMTMP(i) = "0"
                    Next
                    '数値取得処理（被保険者特性）
                    If dataReader.HasRows Then
                        ' Each non-null tb2 value is stored as text in its fixed slot: slot 0 is
                        ' tb2_J0151, slots 1 to 8 the J15xx columns, 9 to 16 the J25xx, 17 to 23
                        ' the J35xx and 24 to 30 the J45xx columns, following the select list
                        ' order.
                        If Not IsDBNull(dataReader("tb2_J0151")) Then : strKMTMP(0) = dataReader("tb2_J0151") : End If
                        If Not IsDBNull(dataReader("tb2_J1501")) Then : strKMTMP(1) = dataReader("tb2_J1501") : End If
                        If Not IsDBNull(dataReader("tb2_J1502")) Then : strKMTMP(2) = dataReader("tb2_J1502") : End If
                        If Not IsDBNull(dataReader("tb2_J1503")) Then : strKMTMP(3) = dataReader("tb2_J1503") : End If
                        If Not IsDBNull(dataReader("tb2_J1504")) Then : strKMTMP(4) = dataReader("tb2_J1504") : End If
                        If Not IsDBNull(dataReader("tb2_J1505")) Then : strKMTMP(5) = dataReader("tb2_J1505") : End If
                        If Not IsDBNull(dataReader("tb2_J1506")) Then : strKMTMP(6) = dataReader("tb2_J1506") : End If
                        If Not IsDBNull(dataReader("tb2_J1508")) Then : strKMTMP(7) = dataReader("tb2_J1508") : End If
                        If Not IsDBNull(dataReader("tb2_J1509")) Then : strKMTMP(8) = dataReader("tb2_J1509") : End If
                        If Not IsDBNull(dataReader("tb2_J2501")) Then : strKMTMP(9) = dataReader("tb2_J2501") : End If
                        If Not IsDBNull(dataReader("tb2_J2502")) Then : strKMTMP(10) = dataReader("tb2_J2502") : End If
                        If Not IsDBNull(dataReader("tb2_J2503")) Then : strKMTMP(11) = dataReader("tb2_J2503") : End If
                        If Not IsDBNull(dataReader("tb2_J2504")) Then : strKMTMP(12) = dataReader("tb2_J2504") : End If
                        If Not IsDBNull(dataReader("tb2_J2505")) Then : strKMTMP(13) = dataReader("tb2_J2505") : End If
                        If Not IsDBNull(dataReader("tb2_J2506")) Then : strKMTMP(14) = dataReader("tb2_J2506") : End If
                        If Not IsDBNull(dataReader("tb2_J2508")) Then : strKMTMP(15) = dataReader("tb2_J2508") : End If
                        If Not IsDBNull(dataReader("tb2_J2509")) Then : strKMTMP(16) = dataReader("tb2_J2509") : End If
                        If Not IsDBNull(dataReader("tb2_J3501")) Then : strKMTMP(17) = dataReader("tb2_J3501") : End If
                        If Not IsDBNull(dataReader("tb2_J3502")) Then : strKMTMP(18) = dataReader("tb2_J3502") : End If
                        If Not IsDBNull(dataReader("tb2_J3503")) Then : strKMTMP(19) = dataReader("tb2_J3503") : End If
                        If Not IsDBNull(dataReader("tb2_J3504")) Then : strKMTMP(20) = dataReader("tb2_J3504") : End If
                        If Not IsDBNull(dataReader("tb2_J3505")) Then : strKMTMP(21) = dataReader("tb2_J3505") : End If
                        If Not IsDBNull(dataReader("tb2_J3508")) Then : strKMTMP(22) = dataReader("tb2_J3508") : End If
                        If Not IsDBNull(dataReader("tb2_J3509")) Then : strKMTMP(23) = dataReader("tb2_J3509") : End If
                        If Not IsDBNull(dataReader("tb2_J4501")) Then : strKMTMP(24) = dataReader("tb2_J4501") : End If
                        If Not IsDBNull(dataReader("tb2_J4502")) Then : strKMTMP(25) = dataReader("tb2_J4502") : End If
                        If Not IsDBNull(dataReader("tb2_J4503")) Then : strKMTMP(26) = dataReader("tb2_J4503") : End If
                        If Not IsDBNull(dataReader("tb2_J4504")) Then : strKMTMP(27) = dataReader("tb2_J4504") : End If
                        If Not IsDBNull(dataReader("tb2_J4505")) Then : strKMTMP(28) = dataReader("tb2_J4505") : End If
                        If Not IsDBNull(dataReader("tb2_J4508")) Then : strKMTMP(29) = dataReader("tb2_J4508") : End If
                        If Not IsDBNull(dataReader("tb2_J4509")) Then : strKMTMP(30) = dataReader("tb2_J4509") : End If
                    End If


                    '被保険者数（後期）に 0 以外の数値が入力されている場合、介護給付費実績の一人あたり介護給付費の額は以下による。
                    '（１）被保険者数（後期）が入力されてい ない場合は、フォーム上セル設定されているため表示されない。
                    I820_1 = If((dataReader("tb1_J0011") <> 0), dataReader("tb1_J0012") / dataReader("tb1_J0011"), 0)
                    ' The If operator evaluates only the chosen branch, so the division runs only
                    ' when the divisor is non-zero, and a zero divisor gives 0. Example: J0012 =
                    ' 178 over J0011 = 200 gives 0.89, while J0012 = 180 gives 0.90. The ratio is
                    ' then passed to Round with 2 as the place count before the range checks in
                    ' slots 72 to 85 use it.
                    I820_1 = Round(I820_1, 2, 0)

                    '（２）認定者数（後期）が入力されてい ない場合は、フォーム上セル設定されているため表示されない。
                    I820_2 = If((dataReader("tb1_J0021") <> 0), dataReader("tb1_J0022") / dataReader("tb1_J0021"), 0)
                    ' Same pattern with J0022 over J0021; every ratio divides a group's ...2
                    ' column by its ...1 column, through J0172 over J0171 for I820_9.
                    I820_2 = Round(I820_2, 2, 0)

                    '要支援１（後期）
                    I820_3 = If((dataReader("tb1_J0031") <> 0), dataReader("tb1_J0032") / dataReader("tb1_J0031"), 0)
                    I820_3 = Round(I820_3, 2, 0)
                    '要支援２（後期）
                    I820_4 = If((dataReader("tb1_J0041") <> 0), dataReader("tb1_J0042") / dataReader("tb1_J0041"), 0)
                    I820_4 = Round(I820_4, 2, 0)
                    '要介護１（後期）
                    I820_5 = If((dataReader("tb1_J0051") <> 0), dataReader("tb1_J0052") / dataReader("tb1_J0051"), 0)
                    I820_5 = Round(I820_5, 2, 0)
                    '要介護３（後期）
                    I820_6 = If((dataReader("tb1_J0131") <> 0), dataReader("tb1_J0132") / dataReader("tb1_J0131"), 0)
                    ' I820_3 to I820_5 feed slots 74 to 76 and I820_6 to I820_9 feed slots 82 to
                    ' 85; I820_1 and I820_2 feed slots 72 and 73.
                    I820_6 = Round(I820_6, 2, 0)
                    '要介護４（後期）
                    I820_7 = If((dataReader("tb1_J0141") <> 0), dataReader("tb1_J0142") / dataReader("tb1_J0141"), 0)
                    I820_7 = Round(I820_7, 2, 0)
                    '要介護５（後期）
                    I820_8 = If((dataReader("tb1_J0161") <> 0), dataReader("tb1_J0162") / dataReader("tb1_J0161"), 0)
                    I820_8 = Round(I820_8, 2, 0)
                    '合計（後期）
                    I820_9 = If((dataReader("tb1_J0171") <> 0), dataReader("tb1_J0172") / dataReader("tb1_J0171"), 0)
                    ' All nine ratios are computed for every row whether or not their slot ends up
                    ' with an error code.
                    I820_9 = Round(I820_9, 2, 0)

                    '【福祉用具購入費】
                    I820_10 = Val(strKMTMP(0))
                    I820_11 = Val(strKMTMP(1))
                    I820_12 = Val(strKMTMP(2))
                    I820_13 = Val(strKMTMP(3))
                    I820_14 = Val(strKMTMP(4))
                    I820_15 = Val(strKMTMP(5))
                    I820_16 = Val(strKMTMP(6))
                    I820_17 = Val(strKMTMP(7))
                    I820_18 = Val(strKMTMP(8))
                    '【福祉用具資】
                    I820_19 = Val(strKMTMP(9))
                    ' I820_19 to I820_26 come from slots 9 to 16, running from tb2_J2501 to
                    ' tb2_J2509 in select list order.
                    I820_20 = Val(strKMTMP(10))
                    I820_21 = Val(strKMTMP(11))
                    I820_22 = Val(strKMTMP(12))
                    I820_23 = Val(strKMTMP(13))
                    I820_24 = Val(strKMTMP(14))
                    I820_25 = Val(strKMTMP(15))
                    I820_26 = Val(strKMTMP(16))
                    I820_27 = Val(strKMTMP(17))
                    ' I820_27 to I820_33 come from slots 17 to 23, the J35xx columns from
                    ' tb2_J3501 to tb2_J3509.
                    I820_28 = Val(strKMTMP(18))
                    I820_29 = Val(strKMTMP(19))
                    I820_30 = Val(strKMTMP(20))
                    I820_31 = Val(strKMTMP(21))
                    I820_32 = Val(strKMTMP(22))
                    I820_33 = Val(strKMTMP(23))
                    I820_34 = Val(strKMTMP(24))
                    ' I820_34 to I820_40 come from slots 24 to 30, the J45xx columns from
                    ' tb2_J4501 to tb2_J4509.
                    I820_35 = Val(strKMTMP(25))
                    I820_36 = Val(strKMTMP(26))
                    I820_37 = Val(strKMTMP(27))
                    I820_38 = Val(strKMTMP(28))
                    I820_39 = Val(strKMTMP(29))
                    ' Each of the thirty-one tb2 values serves once as the expected side of an
                    ' equality check: I820_10 to I820_13 in slots 6 to 9, I820_14 to I820_21 in
                    ' slots 11 to 18, I820_22 to I820_26 in slots 20 to 24 and I820_27 to I820_40
                    ' in slots 35 to 48.
                    I820_40 = Val(strKMTMP(30))

                    'Add Start 20200406 エラーリスト出力条件追加
                    'エラーカウント加算
                    OUTCNT += 1
                    '２次元配列の再定義（要素数をエラーカウントへ変更(最大要素数指定)）
                    ReDim Preserve HJERRW(400, OUTCNT)
                    'Add End 20200406 エラーリスト出力条件追加

                    HJERRW(0, OUTCNT) = dataReader("tb1_NENDO")
                    ' A null month is stored as an empty string; year, prefecture and insurer code
                    ' need no such check because the WHERE clause already requires each of them to
                    ' equal or fall within given values.
                    If Not IsDBNull(dataReader("tb1_TUKI")) Then HJERRW(1, OUTCNT) = dataReader("tb1_TUKI") Else HJERRW(1, OUTCNT) = ""
                    HJERRW(2, OUTCNT) = dataReader("tb1_TCD")
                    HJERRW(3, OUTCNT) = dataReader("tb1_HCD")
                    ' Rows 4 and 5 carry the same fixed code and form label for every record this
                    ' method writes. Verdict cells hold ○ when a check passes, × when an equality
                    ' fails and △ when a range or ordering check fails; slots 54 and 55 compare a
                    ' total with the sum of four columns, for example J0191 against J0061 + J0121
                    ' + J0151 + J0181.
                    HJERRW(4, OUTCNT) = "602"
                    HJERRW(5, OUTCNT) = "様式第７－４（その３）"

                    '①福祉用具購入費(保険給付費)　[I820]

                    HJERRW(6, OUTCNT) = "EJ74301"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(86, OUTCNT) = Val(dataReader("tb1_J0001") + 0).ToString("#,0.00000000")
                    'Upd End 20200409
                    HJERRW(166, OUTCNT) = Val(I820_10).ToString("#,0.00000000")
                    ' Adding 0 to the late-bound reader value yields a number, which is compared
                    ' with the Decimal from Val; equal gives ○, anything else ×. This slot formats
                    ' both sides with eight decimals, so 1234.5 shows as "1,234.50000000", while
                    ' the later slots use "#,0", which rounds to whole numbers with thousands
                    ' separators, so 1234567.6 shows as "1,234,568".
                    HJERRW(246, OUTCNT) = If((dataReader("tb1_J0001") + 0) = I820_10, "○", "×")

                    '②福祉用具貸与費(保険給付費)　[I820]

                    HJERRW(7, OUTCNT) = "EJ74302"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(87, OUTCNT) = Val(dataReader("tb1_J0021") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(167, OUTCNT) = Val(I820_11).ToString("#,0")
                    ' The comparison uses the unformatted values, so two cells can print the same
                    ' text yet be marked ×: 100.4 against 100 shows "100" on both sides.
                    HJERRW(247, OUTCNT) = If((dataReader("tb1_J0021") + 0) = I820_11, "○", "×")

                    '②－２福祉用具貸与費(保険給付費)　[I820]

                    HJERRW(8, OUTCNT) = "EJ74303"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(88, OUTCNT) = Val(dataReader("tb1_J0022") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(168, OUTCNT) = Val(I820_12).ToString("#,0")
                    HJERRW(248, OUTCNT) = If((dataReader("tb1_J0022") + 0) = I820_12, "○", "×")

                    '③住宅改修費(保険給付費)　[I820]

                    HJERRW(9, OUTCNT) = "EJ74304"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(89, OUTCNT) = Val(dataReader("tb1_J0023") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(169, OUTCNT) = Val(I820_13).ToString("#,0")
                    HJERRW(249, OUTCNT) = If((dataReader("tb1_J0023") + 0) = I820_13, "○", "×")

                    '④介護予防支援(保険給付費)　[舎]
                    '※　下記２項目については、データ互換が未実施のため、削除。

                    HJERRW(10, OUTCNT) = ""
                    ' With the line above, slot 10 gets an empty string in all four cells, so the
                    ' column holds no code, values or verdict there.
                    HJERRW(90, OUTCNT) = ""
                    HJERRW(170, OUTCNT) = ""
                    HJERRW(250, OUTCNT) = ""

                    '⑤介護予防ケアマネジメント (保険給付費:新設)　[I820]
                    HJERRW(11, OUTCNT) = "EJ74306"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(91, OUTCNT) = Val(dataReader("tb1_J0025") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(171, OUTCNT) = Val(I820_14).ToString("#,0")
                    HJERRW(251, OUTCNT) = If((dataReader("tb1_J0025") + 0) = I820_14, "○", "×")

                    '（３）基金対象額
                    '①福祉用具購入費　（Ⅰ820の②）　　　

                    HJERRW(12, OUTCNT) = "EJ74307"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(92, OUTCNT) = Val(dataReader("tb1_J0026") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(172, OUTCNT) = Val(I820_15).ToString("#,0")
                    HJERRW(252, OUTCNT) = If((dataReader("tb1_J0026") + 0) = I820_15, "○", "×")

                    '②福祉用具貸与費　（Ⅰ820の②－２）　　　

                    HJERRW(13, OUTCNT) = "EJ74308"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(93, OUTCNT) = Val(dataReader("tb1_J0027") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(173, OUTCNT) = Val(I820_16).ToString("#,0")
                    HJERRW(253, OUTCNT) = If((dataReader("tb1_J0027") + 0) = I820_16, "○", "×")

                    '③住宅改修費　（Ⅰ820の③）　　　

                    HJERRW(14, OUTCNT) = "EJ74309"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(94, OUTCNT) = Val(dataReader("tb1_J0028") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(174, OUTCNT) = Val(I820_17).ToString("#,0")
                    HJERRW(254, OUTCNT) = If((dataReader("tb1_J0028") + 0) = I820_17, "○", "×")

                    '④介護予防支援費　（Ⅰ820の⑥）

                    HJERRW(15, OUTCNT) = "EJ74310"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(95, OUTCNT) = Val(dataReader("tb1_J0029") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(175, OUTCNT) = Val(I820_18).ToString("#,0")
                    HJERRW(255, OUTCNT) = If((dataReader("tb1_J0029") + 0) = I820_18, "○", "×")

                    '（４）総費用額

                    HJERRW(16, OUTCNT) = "EJ74311"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(96, OUTCNT) = Val(dataReader("tb1_J0041") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(176, OUTCNT) = Val(I820_19).ToString("#,0")
                    HJERRW(256, OUTCNT) = If((dataReader("tb1_J0041") + 0) = I820_19, "○", "×")

                    '（５）保険給付費

                    HJERRW(17, OUTCNT) = "EJ74312"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(97, OUTCNT) = Val(dataReader("tb1_J0042") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(177, OUTCNT) = Val(I820_20).ToString("#,0")
                    HJERRW(257, OUTCNT) = If((dataReader("tb1_J0042") + 0) = I820_20, "○", "×")

                    '（６）公費

                    HJERRW(18, OUTCNT) = "EJ74313"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(98, OUTCNT) = Val(dataReader("tb1_J0043") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(178, OUTCNT) = Val(I820_21).ToString("#,0")
                    HJERRW(258, OUTCNT) = If((dataReader("tb1_J0043") + 0) = I820_21, "○", "×")

                    '２　総費用額の財源内訳額

                    '（１）保険料

                    HJERRW(19, OUTCNT) = ""
                    ' Slot 19 is emptied in all four cells the same way as slot 10.
                    HJERRW(99, OUTCNT) = ""
                    HJERRW(179, OUTCNT) = ""
                    HJERRW(259, OUTCNT) = ""

                    '①第１号被保険者[被保険者数(前期)分＋被保険者数（前期)分]　（Ⅰ910の⑨）　

                    HJERRW(20, OUTCNT) = "EJ74315"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(100, OUTCNT) = Val(dataReader("tb1_J0045") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(180, OUTCNT) = Val(I820_22).ToString("#,0")
                    HJERRW(260, OUTCNT) = If((dataReader("tb1_J0045") + 0) = I820_22, "○", "×")

                    '②第２号被保険者　（Ⅰ910の⑩）

                    HJERRW(21, OUTCNT) = "EJ74316"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(101, OUTCNT) = Val(dataReader("tb1_J0046") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(181, OUTCNT) = Val(I820_23).ToString("#,0")
                    HJERRW(261, OUTCNT) = If((dataReader("tb1_J0046") + 0) = I820_23, "○", "×")

                    '（２）国庫負担金　（Ⅰ910の⑪）

                    HJERRW(22, OUTCNT) = "EJ74317"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(102, OUTCNT) = Val(dataReader("tb1_J0047") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(182, OUTCNT) = Val(I820_24).ToString("#,0")
                    HJERRW(262, OUTCNT) = If((dataReader("tb1_J0047") + 0) = I820_24, "○", "×")

                    '（３）調整交付金

                    HJERRW(23, OUTCNT) = "EJ74318"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(103, OUTCNT) = Val(dataReader("tb1_J0048") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(183, OUTCNT) = Val(I820_25).ToString("#,0")
                    HJERRW(263, OUTCNT) = If((dataReader("tb1_J0048") + 0) = I820_25, "○", "×")

                    '（４）都道府県支出金　（Ⅰ910の⑬）


                    HJERRW(24, OUTCNT) = "EJ74319"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(104, OUTCNT) = Val(dataReader("tb1_J0049") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(184, OUTCNT) = Val(I820_26).ToString("#,0")
                    HJERRW(264, OUTCNT) = If((dataReader("tb1_J0049") + 0) = I820_26, "○", "×")

                    '３　I820の費用額等関係内容チェック
                    '
                    '（１）　介護予防サービス・支援事業費用額

                    HJERRW(25, OUTCNT) = "EJ74320"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(105, OUTCNT) = Val(dataReader("tb1_J0013") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(185, OUTCNT) = Val(0).ToString("#,0")
                    ' Slots 25 to 29 have no partner value: row r + 160 always shows "0" and the
                    ' verdict is ○ when the reported value is zero or more, △ when it is negative,
                    ' so -5 gives △.
                    HJERRW(265, OUTCNT) = If((dataReader("tb1_J0013") + 0) >= 0, "○", "△")

                    '（２）　①　保険給付費

                    HJERRW(26, OUTCNT) = "EJ74321"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(106, OUTCNT) = Val(dataReader("tb1_J0023") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(186, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(266, OUTCNT) = If((dataReader("tb1_J0023") + 0) >= 0, "○", "△")


                    ' Slot 26 reports J0023 again after slot 9 and slot 28 reports J0043 again
                    ' after slot 18; each slot writes its own cells, so one value can appear in
                    ' two places in a column.
                    HJERRW(27, OUTCNT) = "EJ74322"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(107, OUTCNT) = Val(dataReader("tb1_J0033") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(187, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(267, OUTCNT) = If((dataReader("tb1_J0033") + 0) >= 0, "○", "△")

                    HJERRW(28, OUTCNT) = "EJ74323"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(108, OUTCNT) = Val(dataReader("tb1_J0043") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(188, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(268, OUTCNT) = If((dataReader("tb1_J0043") + 0) >= 0, "○", "△")

                    HJERRW(29, OUTCNT) = "EJ74324"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(109, OUTCNT) = Val(dataReader("tb1_J0053") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(189, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(269, OUTCNT) = If((dataReader("tb1_J0053") + 0) >= 0, "○", "△")

                    'Upd Start 20200406 給付費明細（事例数/日数/回数）
                    HJERRW(30, OUTCNT) = "EJ74325"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(110, OUTCNT) = Val(dataReader("tb1_J0011") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(190, OUTCNT) = Val(dataReader("tb1_J0017") + 0).ToString("#,0")
                    ' Slots 30 to 34 compare each count with its ...7 column; the verdict is ○
                    ' when the first is at least the second, so equal values pass, and △
                    ' otherwise, e.g. J0011 = 10 with J0017 = 12 gives △.
                    HJERRW(270, OUTCNT) = If((dataReader("tb1_J0011") + 0) >= (dataReader("tb1_J0017") + 0), "○", "△")

                    HJERRW(31, OUTCNT) = "EJ74326"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(111, OUTCNT) = Val(dataReader("tb1_J0021") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(191, OUTCNT) = Val(dataReader("tb1_J0027") + 0).ToString("#,0")
                    HJERRW(271, OUTCNT) = If((dataReader("tb1_J0021") + 0) >= (dataReader("tb1_J0027") + 0), "○", "△")

                    HJERRW(32, OUTCNT) = "EJ74327"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(112, OUTCNT) = Val(dataReader("tb1_J0031") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(192, OUTCNT) = Val(dataReader("tb1_J0037") + 0).ToString("#,0")
                    HJERRW(272, OUTCNT) = If((dataReader("tb1_J0031") + 0) >= (dataReader("tb1_J0037") + 0), "○", "△")

                    HJERRW(33, OUTCNT) = "EJ74328"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(113, OUTCNT) = Val(dataReader("tb1_J0041") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(193, OUTCNT) = Val(dataReader("tb1_J0047") + 0).ToString("#,0")
                    HJERRW(273, OUTCNT) = If((dataReader("tb1_J0041") + 0) >= (dataReader("tb1_J0047") + 0), "○", "△")

                    HJERRW(34, OUTCNT) = "EJ74329"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(114, OUTCNT) = Val(dataReader("tb1_J0051") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(194, OUTCNT) = Val(dataReader("tb1_J0057") + 0).ToString("#,0")
                    HJERRW(274, OUTCNT) = If((dataReader("tb1_J0051") + 0) >= (dataReader("tb1_J0057") + 0), "○", "△")

                    HJERRW(35, OUTCNT) = "EJ74330"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(115, OUTCNT) = Val(dataReader("tb1_J0081") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(195, OUTCNT) = Val(I820_27).ToString("#,0")
                    ' Slots 35 to 37 switch back to equality checks against tb2 values I820_27 to
                    ' I820_29, marked × on any difference.
                    HJERRW(275, OUTCNT) = If((dataReader("tb1_J0081") + 0) = I820_27, "○", "×")

                    HJERRW(36, OUTCNT) = "EJ74331"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(116, OUTCNT) = Val(dataReader("tb1_J0082") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(196, OUTCNT) = Val(I820_28).ToString("#,0")
                    HJERRW(276, OUTCNT) = If((dataReader("tb1_J0082") + 0) = I820_28, "○", "×")

                    HJERRW(37, OUTCNT) = "EJ74332"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(117, OUTCNT) = Val(dataReader("tb1_J0083") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(197, OUTCNT) = Val(I820_29).ToString("#,0")
                    HJERRW(277, OUTCNT) = If((dataReader("tb1_J0083") + 0) = I820_29, "○", "×")

                    'Upd End 20200406 給付費明細（事例数/日数/回数）

                    '上乗せ（後期）20

                    HJERRW(38, OUTCNT) = "EJ74333"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(118, OUTCNT) = Val(dataReader("tb1_J0085") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(198, OUTCNT) = Val(I820_30).ToString("#,0")
                    ' Slots 38 to 48 keep the same equality form, pairing tb1 columns J0085 to
                    ' J0109 with I820_30 to I820_40 one slot at a time.
                    HJERRW(278, OUTCNT) = If((dataReader("tb1_J0085") + 0) = I820_30, "○", "×")

                    '横出し（後期）20

                    HJERRW(39, OUTCNT) = "EJ74334"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(119, OUTCNT) = Val(dataReader("tb1_J0086") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(199, OUTCNT) = Val(I820_31).ToString("#,0")
                    HJERRW(279, OUTCNT) = If((dataReader("tb1_J0086") + 0) = I820_31, "○", "×")

                    '端数調整（後期）20

                    HJERRW(40, OUTCNT) = "EJ74335"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(120, OUTCNT) = Val(dataReader("tb1_J0088") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(200, OUTCNT) = Val(I820_32).ToString("#,0")
                    HJERRW(280, OUTCNT) = If((dataReader("tb1_J0088") + 0) = I820_32, "○", "×")

                    '見込量超過（後期）20

                    HJERRW(41, OUTCNT) = "EJ74336"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(121, OUTCNT) = Val(dataReader("tb1_J0089") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(201, OUTCNT) = Val(I820_33).ToString("#,0")
                    HJERRW(281, OUTCNT) = If((dataReader("tb1_J0089") + 0) = I820_33, "○", "×")


                    '見込量充当（後期）20

                    HJERRW(42, OUTCNT) = "EJ74337"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(122, OUTCNT) = Val(dataReader("tb1_J0101") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(202, OUTCNT) = Val(I820_34).ToString("#,0")
                    HJERRW(282, OUTCNT) = If((dataReader("tb1_J0101") + 0) = I820_34, "○", "×")

                    '上乗せ（前期）２１

                    HJERRW(43, OUTCNT) = "EJ74338"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(123, OUTCNT) = Val(dataReader("tb1_J0102") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(203, OUTCNT) = Val(I820_35).ToString("#,0")
                    HJERRW(283, OUTCNT) = If((dataReader("tb1_J0102") + 0) = I820_35, "○", "×")

                    '横出し（前期）２１

                    HJERRW(44, OUTCNT) = "EJ74339"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(124, OUTCNT) = Val(dataReader("tb1_J0103") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(204, OUTCNT) = Val(I820_36).ToString("#,0")
                    HJERRW(284, OUTCNT) = If((dataReader("tb1_J0103") + 0) = I820_36, "○", "×")

                    '端数調整（前期）２１

                    HJERRW(45, OUTCNT) = "EJ74340"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(125, OUTCNT) = Val(dataReader("tb1_J0105") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(205, OUTCNT) = Val(I820_37).ToString("#,0")
                    HJERRW(285, OUTCNT) = If((dataReader("tb1_J0105") + 0) = I820_37, "○", "×")

                    '見込量超過（前期）２１

                    HJERRW(46, OUTCNT) = "EJ74341"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(126, OUTCNT) = Val(dataReader("tb1_J0106") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(206, OUTCNT) = Val(I820_38).ToString("#,0")
                    HJERRW(286, OUTCNT) = If((dataReader("tb1_J0106") + 0) = I820_38, "○", "×")

                    '見込量充当（前期）２１

                    HJERRW(47, OUTCNT) = "EJ74342"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(127, OUTCNT) = Val(dataReader("tb1_J0108") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(207, OUTCNT) = Val(I820_39).ToString("#,0")
                    HJERRW(287, OUTCNT) = If((dataReader("tb1_J0108") + 0) = I820_39, "○", "×")

                    '見込量超過（都道府県）２４

                    HJERRW(48, OUTCNT) = "EJ74343"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(128, OUTCNT) = Val(dataReader("tb1_J0109") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(208, OUTCNT) = Val(I820_40).ToString("#,0")
                    HJERRW(288, OUTCNT) = If((dataReader("tb1_J0109") + 0) = I820_40, "○", "×")

                    ' Slots 49 to 53 get their error code only when both compared values are
                    ' non-zero; otherwise the code cell is blank, but the values and the verdict
                    ' are still written. The verdict needs a strict excess, so equal values give
                    ' △: J0071 = 5 against J0072 = 5 gives △, 6 against 5 gives ○.
                    HJERRW(49, OUTCNT) = If(((dataReader("tb1_J0071") + 0) <> 0) And ((dataReader("tb1_J0072") + 0) <> 0), "EJ74344", "")
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(129, OUTCNT) = Val(dataReader("tb1_J0071") + 0).ToString("#,0")
                    'Upd End 20200409
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(209, OUTCNT) = Val(dataReader("tb1_J0072") + 0).ToString("#,0")
                    'Upd End 20200409
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(289, OUTCNT) = If((dataReader("tb1_J0071") + 0) > (dataReader("tb1_J0072") + 0), "○", "△")
                    'Upd End 20200409

                    HJERRW(50, OUTCNT) = If(((dataReader("tb1_J0081") + 0) <> 0) And ((dataReader("tb1_J0082") + 0) <> 0), "EJ74345", "")
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(130, OUTCNT) = Val(dataReader("tb1_J0081") + 0).ToString("#,0")
                    'Upd End 20200409
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(210, OUTCNT) = Val(dataReader("tb1_J0082") + 0).ToString("#,0")
                    'Upd End 20200409
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(290, OUTCNT) = If((dataReader("tb1_J0081") + 0) > (dataReader("tb1_J0082") + 0), "○", "△")
                    'Upd End 20200409

                    HJERRW(51, OUTCNT) = If(((dataReader("tb1_J0091") + 0) <> 0) And ((dataReader("tb1_J0092") + 0) <> 0), "EJ74346", "")
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(131, OUTCNT) = Val(dataReader("tb1_J0091") + 0).ToString("#,0")
                    'Upd End 20200409
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(211, OUTCNT) = Val(dataReader("tb1_J0092") + 0).ToString("#,0")
                    'Upd End 20200409
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(291, OUTCNT) = If((dataReader("tb1_J0091") + 0) > (dataReader("tb1_J0092") + 0), "○", "△")
                    'Upd End 20200409

                    HJERRW(52, OUTCNT) = If(((dataReader("tb1_J0101") + 0) <> 0) And ((dataReader("tb1_J0102") + 0) <> 0), "EJ74347", "")
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(132, OUTCNT) = Val(dataReader("tb1_J0101") + 0).ToString("#,0")
                    'Upd End 20200409
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(212, OUTCNT) = Val(dataReader("tb1_J0102") + 0).ToString("#,0")
                    'Upd End 20200409
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(292, OUTCNT) = If((dataReader("tb1_J0101") + 0) > (dataReader("tb1_J0102") + 0), "○", "△")
                    'Upd End 20200409

                    HJERRW(53, OUTCNT) = If(((dataReader("tb1_J0111") + 0) <> 0) And ((dataReader("tb1_J0112") + 0) <> 0), "EJ74348", "")
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(133, OUTCNT) = Val(dataReader("tb1_J0111") + 0).ToString("#,0")
                    'Upd End 20200409
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(213, OUTCNT) = Val(dataReader("tb1_J0112") + 0).ToString("#,0")
                    'Upd End 20200409
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(293, OUTCNT) = If((dataReader("tb1_J0111") + 0) > (dataReader("tb1_J0112") + 0), "○", "△")
                    'Upd End 20200409

                    '　（２）　費用額　（Ｉ820の④）＋（②－２）－（市町村特別給付費）

                    HJERRW(54, OUTCNT) = "EJ74349"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(134, OUTCNT) = Val(dataReader("tb1_J0191") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(214, OUTCNT) = Val((dataReader("tb1_J0061") + dataReader("tb1_J0121") + dataReader("tb1_J0151") + dataReader("tb1_J0181")) + 0).ToString("#,0")
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(294, OUTCNT) = If((dataReader("tb1_J0191") + 0) = ((dataReader("tb1_J0061") + dataReader("tb1_J0121") + dataReader("tb1_J0151") + dataReader("tb1_J0181")) + 0), "○", "×")
                    'Upd End 20200409

                    '　（３）　費用額　（Ｉ820の⑥）－（市町村特別給付費）

                    HJERRW(55, OUTCNT) = "EJ74350"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(135, OUTCNT) = Val(dataReader("tb1_J0192") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(215, OUTCNT) = Val((dataReader("tb1_J0062") + dataReader("tb1_J0122") + dataReader("tb1_J0152") + dataReader("tb1_J0182")) + 0).ToString("#,0")
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(295, OUTCNT) = If((dataReader("tb1_J0192") + 0) = ((dataReader("tb1_J0062") + dataReader("tb1_J0122") + dataReader("tb1_J0152") + dataReader("tb1_J0182")) + 0), "○", "×")
                    'Upd End 20200409

                    '（４）　事業費　（Ｉ820の⑧）

                    HJERRW(56, OUTCNT) = "EJ74351"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(136, OUTCNT) = Val(dataReader("tb1_J0133") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(216, OUTCNT) = Val(0).ToString("#,0")
                    ' Slots 56 to 59 repeat the sign-only check of slots 25 to 29: the compared
                    ' cell is always "0" and a negative value gives △.
                    HJERRW(296, OUTCNT) = If((dataReader("tb1_J0133") + 0) >= 0, "○", "△")

                    '（５）　事務費　（Ｉ820の⑫）

                    HJERRW(57, OUTCNT) = "EJ74352"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(137, OUTCNT) = Val(dataReader("tb1_J0143") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(217, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(297, OUTCNT) = If((dataReader("tb1_J0143") + 0) >= 0, "○", "△")

                    '（６）　進行管理事業費　（Ｉ820の⑯）

                    HJERRW(58, OUTCNT) = "EJ74353"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(138, OUTCNT) = Val(dataReader("tb1_J0163") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(218, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(298, OUTCNT) = If((dataReader("tb1_J0163") + 0) >= 0, "○", "△")

                    '（７）　その他　（Ｉ820の⑳）

                    HJERRW(59, OUTCNT) = "EJ74354"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(139, OUTCNT) = Val(dataReader("tb1_J0173") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(219, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(299, OUTCNT) = If((dataReader("tb1_J0173") + 0) >= 0, "○", "△")

                    '４　認定者数及び事業額
                    '
                    '（１）　要介護３（Ｉ820の⑥）及び要介護３（総費用額）（Ｉ911の⑬）

                    HJERRW(60, OUTCNT) = "EJ74355"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(140, OUTCNT) = Val(dataReader("tb1_J0131") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(220, OUTCNT) = Val(dataReader("tb1_J0137") + 0).ToString("#,0")
                    ' Slots 60 to 63 compare each count with its ...7 column in the same way as
                    ' slots 30 to 34, so J0131 = 4 with J0137 = 3 gives ○.
                    HJERRW(300, OUTCNT) = If((dataReader("tb1_J0131") + 0) >= (dataReader("tb1_J0137") + 0), "○", "△")

                    '要介護４（Ｉ820の⑦）及び要介護４（総費用額）（Ｉ911の㉑）

                    HJERRW(61, OUTCNT) = "EJ74356"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(141, OUTCNT) = Val(dataReader("tb1_J0141") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(221, OUTCNT) = Val(dataReader("tb1_J0147") + 0).ToString("#,0")
                    HJERRW(301, OUTCNT) = If((dataReader("tb1_J0141") + 0) >= (dataReader("tb1_J0147") + 0), "○", "△")

                    '要介護５（Ｉ820の⑧）及び要介護５（総費用額）（Ｉ911の㉙）

                    HJERRW(62, OUTCNT) = "EJ74357"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(142, OUTCNT) = Val(dataReader("tb1_J0161") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(222, OUTCNT) = Val(dataReader("tb1_J0167") + 0).ToString("#,0")
                    HJERRW(302, OUTCNT) = If((dataReader("tb1_J0161") + 0) >= (dataReader("tb1_J0167") + 0), "○", "△")

                    '計（Ｉ820の⑨）及び計（総費用額）（Ｉ911の㉛）

                    HJERRW(63, OUTCNT) = "EJ74358"
                    'Upd Start 20200409 出力の集計が誤っている場合の修正
                    HJERRW(143, OUTCNT) = Val(dataReader("tb1_J0171") + 0).ToString("#,0")
                    'Upd End 20200409
                    HJERRW(223, OUTCNT) = Val(dataReader("tb1_J0177") + 0).ToString("#,0")
                    HJERRW(303, OUTCNT) = If((dataReader("tb1_J0171") + 0) >= (dataReader("tb1_J0177") + 0), "○", "△")

                    '５　費用適正率
                    '
                    '第１３表で被保険者数（後期）が入力されている場合 （Ｉ820の①）

                    HJERRW(72, OUTCNT) = If((dataReader("tb1_J0011") <> 0), "EJ74367", "")
                    ' The ratio is shown with two decimals. The error code appears only when the
                    ' divisor is non-zero, yet the verdict is always written: with J0011 = 0 the
                    ' ratio is 0, shown as "0.00", and marked △ under a blank code.
                    HJERRW(152, OUTCNT) = Val(I820_1 + 0).ToString("#,0.00")
                    ' The label reads 0.70 to 0.89, while the test below is 0.7 <= ratio < 0.9 on
                    ' the rounded ratio, so a stored 0.89 passes and 0.90 gives △.
                    HJERRW(232, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(312, OUTCNT) = If(I820_1 + 0 >= 0.7 And I820_1 + 0 < 0.9, "○", "△")

                    '第１３表で認定者数（後期）が入力されている場合 （Ｉ820の②）

                    HJERRW(73, OUTCNT) = If((dataReader("tb1_J0021") <> 0), "EJ74368", "")
                    ' Slots 72 to 76 use I820_1 to I820_5, whose divisors are J0011, J0021, J0031,
                    ' J0041 and J0051, the same columns tested for whether the code is shown.
                    HJERRW(153, OUTCNT) = Val(I820_2 + 0).ToString("#,0.00")
                    HJERRW(233, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(313, OUTCNT) = If(I820_2 + 0 >= 0.7 And I820_2 + 0 < 0.9, "○", "△")

                    '第１３表で要介護３（後期）が入力されている場合          （Ｉ820の⑥）

                    HJERRW(74, OUTCNT) = If((dataReader("tb1_J0031") <> 0), "EJ74369", "")
                    HJERRW(154, OUTCNT) = Val(I820_3 + 0).ToString("#,0.00")
                    HJERRW(234, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(314, OUTCNT) = If(I820_3 + 0 >= 0.7 And I820_3 + 0 < 0.9, "○", "△")

                    '第１３表で要介護４（後期）が入力されている場合           （Ｉ820の⑦）

                    HJERRW(75, OUTCNT) = If((dataReader("tb1_J0041") <> 0), "EJ74370", "")
                    HJERRW(155, OUTCNT) = Val(I820_4 + 0).ToString("#,0.00")
                    HJERRW(235, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(315, OUTCNT) = If(I820_4 + 0 >= 0.7 And I820_4 + 0 < 0.9, "○", "△")

                    '第１３表で要介護５（後期）が入力されている場合           （Ｉ820の⑧）

                    HJERRW(76, OUTCNT) = If((dataReader("tb1_J0051") <> 0), "EJ74371", "")
                    HJERRW(156, OUTCNT) = Val(I820_5 + 0).ToString("#,0.00")
                    HJERRW(236, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(316, OUTCNT) = If(I820_5 + 0 >= 0.7 And I820_5 + 0 < 0.9, "○", "△")

                    '第１３表で合計（後期）が入力されている場合         （Ｉ820の⑨）

                    HJERRW(77, OUTCNT) = ""
                    ' Slots 77 to 81 are emptied in all four cells, so these rows carry no code,
                    ' value or verdict for this record.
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

                    '第１３表で要介護３（サービス利用者数（後期））が入力されている場合           （Ｉ820の⑥）

                    HJERRW(82, OUTCNT) = If((dataReader("tb1_J0131") <> 0), "EJ74377", "")
                    ' Slots 82 to 85 apply the same 0.7 to 0.9 test to I820_6 to I820_9, with the
                    ' code shown only when the J0131, J0141, J0161 or J0171 divisor is non-zero;
                    ' J0162 = 150 over J0161 = 200 gives 0.75 and ○ in slot 84.
                    HJERRW(162, OUTCNT) = Val(I820_6 + 0).ToString("#,0.00")
                    HJERRW(242, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(322, OUTCNT) = If((I820_6 + 0) >= 0.7 And (I820_6 + 0) < 0.9, "○", "△")

                    '第１３表で要介護４（サービス利用者数（後期））が入力されている場合          （Ｉ820の⑦）

                    HJERRW(83, OUTCNT) = If((dataReader("tb1_J0141") <> 0), "EJ74378", "")
                    HJERRW(163, OUTCNT) = Val(I820_7 + 0).ToString("#,0.00")
                    HJERRW(243, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(323, OUTCNT) = If((I820_7 + 0) >= 0.7 And (I820_7 + 0) < 0.9, "○", "△")

                    '第１３表で要介護５（サービス利用者数（後期））が入力されている場合           （Ｉ820の⑧）

                    HJERRW(84, OUTCNT) = If((dataReader("tb1_J0161") <> 0), "EJ74379", "")
                    HJERRW(164, OUTCNT) = Val(I820_8 + 0).ToString("#,0.00")
                    HJERRW(244, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(324, OUTCNT) = If((I820_8 + 0) >= 0.7 And (I820_8 + 0) < 0.9, "○", "△")

                    '第１３表で合計（サービス利用者数（後期））が入力されている場合          （Ｉ820の⑨）

                    HJERRW(85, OUTCNT) = If((dataReader("tb1_J0171") <> 0), "EJ74380", "")
                    HJERRW(165, OUTCNT) = Val(I820_9 + 0).ToString("#,0.00")
                    HJERRW(245, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(325, OUTCNT) = If((I820_9 + 0) >= 0.7 And (I820_9 + 0) < 0.9, "○", "△")

                End While
            End If

            ' Clearing the reader after disposal keeps the Finally block from disposing it a
            ' second time on the normal path.
            dataReader.Dispose()
            dataReader = Nothing

        Catch ex As Exception
            ' Any error from the query, a conversion or an array write is rethrown with the method
            ' name ahead of its message and the original kept as the inner exception; if the
            ' failure comes after OUTCNT was raised for the current row, that partly filled column
            ' stays in HJERRW.
            Throw New Exception("J07043CHK " + ex.Message, ex)
        Finally
            ' Runs after both the normal path and the rethrow; on the normal path the reader is
            ' already Nothing, so only a failure inside the Try reaches Dispose here.
            If Not dataReader Is Nothing Then
                dataReader.Dispose()
            End If
        End Try

        ' Reached only when the whole Try finished, which includes the case where the query
        ' returned no rows.
        J07043CHK = True

    End Function

End Class
