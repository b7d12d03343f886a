' Recomputes derived figures on JISY0812 rows for the year gﾈﾝﾄﾞ and prefecture gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.
' Depending on gikbn1, it picks either the single insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ or every insurer flagged by
' SEL in 保険者マスタ. J07021更 opens one reader over those rows. For each row it combines the stored
' columns with per-column values fetched through Refer2 from JISY08F222 and JISY08F22F, and with a
' rate from 基礎率. From these it builds per-group counts, subtotals, grand totals and a ratio, and
' writes them back to the same row by PKSEQ, one UPDATE per row, issued while the reader is still
' open. The rate must be known before the groups that use it, and the subtotals before the grand
' totals and the ratio.
Partial Public Class ClsKousin

    ''' <summary>
    ''' J07021更新
    ''' </summary>
    Public Function J07021更(ByVal gikbn1 As Integer) As Boolean

        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader; if the select itself throws, there is nothing to dispose.
        Dim dr1 As System.Data.Odbc.OdbcDataReader = Nothing

        ' Stays False unless the whole loop completes; because the Catch rethrows, the method
        ' either returns True or throws, never returning False.
        Dim rtn As Boolean = False

        Dim sql As String

        ' Every selected column is aliased with a tb1_ prefix, and the reads inside the loop use
        ' those aliases, so renaming an alias here means changing every matching dr1(...) lookup
        ' below.
        sql = "select "

        sql += " tb1.PKSEQ as tb1_PKSEQ" '連番
        sql += ",tb1.NENDO as tb1_NENDO" '処理年度
        sql += ",tb1.TUKI as tb1_TUKI" '処理月
        sql += ",tb1.TCD as tb1_TCD" '都道府県コード
        sql += ",tb1.HCD as tb1_HCD" '保険者番号
        sql += ",tb1.DIV as tb1_DIV" '被保険者区分
        sql += ",tb1.CHKKEY as tb1_CHKKEY" 'チェックキー
        sql += ",tb1.J0001 as tb1_J0001" '率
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
        sql += ",tb1.J0025 as tb1_J0025"
        sql += ",tb1.J0026 as tb1_J0026"
        sql += ",tb1.J0027 as tb1_J0027"
        sql += ",tb1.J0028 as tb1_J0028"
        sql += ",tb1.J0029 as tb1_J0029"
        sql += ",tb1.J0031 as tb1_J0031"
        sql += ",tb1.J0032 as tb1_J0032"
        sql += ",tb1.J0033 as tb1_J0033"
        sql += ",tb1.J0035 as tb1_J0035"
        sql += ",tb1.J0036 as tb1_J0036"
        sql += ",tb1.J0037 as tb1_J0037"
        sql += ",tb1.J0038 as tb1_J0038"
        sql += ",tb1.J0039 as tb1_J0039"
        sql += ",tb1.J0041 as tb1_J0041"
        sql += ",tb1.J0042 as tb1_J0042"
        sql += ",tb1.J0043 as tb1_J0043"
        sql += ",tb1.J0045 as tb1_J0045"
        sql += ",tb1.J0046 as tb1_J0046"
        sql += ",tb1.J0047 as tb1_J0047"
        sql += ",tb1.J0048 as tb1_J0048"
        sql += ",tb1.J0049 as tb1_J0049"
        sql += ",tb1.J0051 as tb1_J0051"
        sql += ",tb1.J0052 as tb1_J0052"
        sql += ",tb1.J0053 as tb1_J0053"
        sql += ",tb1.J0055 as tb1_J0055"
        sql += ",tb1.J0056 as tb1_J0056"
        sql += ",tb1.J0057 as tb1_J0057"
        sql += ",tb1.J0058 as tb1_J0058"
        sql += ",tb1.J0059 as tb1_J0059"
        sql += ",tb1.J0061 as tb1_J0061"
        sql += ",tb1.J0062 as tb1_J0062"
        sql += ",tb1.J0063 as tb1_J0063"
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
        sql += ",tb1.J0123 as tb1_J0123"
        sql += ",tb1.J0131 as tb1_J0131"
        sql += ",tb1.J0132 as tb1_J0132"
        sql += ",tb1.J0133 as tb1_J0133"
        sql += ",tb1.J0135 as tb1_J0135"
        sql += ",tb1.J0136 as tb1_J0136"
        sql += ",tb1.J0137 as tb1_J0137"
        sql += ",tb1.J0138 as tb1_J0138"
        sql += ",tb1.J0139 as tb1_J0139"
        sql += ",tb1.J0141 as tb1_J0141"
        sql += ",tb1.J0142 as tb1_J0142"
        sql += ",tb1.J0143 as tb1_J0143"
        sql += ",tb1.J0145 as tb1_J0145"
        sql += ",tb1.J0146 as tb1_J0146"
        sql += ",tb1.J0147 as tb1_J0147"
        sql += ",tb1.J0148 as tb1_J0148"
        sql += ",tb1.J0149 as tb1_J0149"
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
        sql += " from JISY0812 as tb1"
        ' gikbn1 picks the row set: with 0, only the row whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ qualifies;
        ' with 1, every row whose 保険者マスタ entry for the same TCD and HCD has SEL = 1 qualifies; any
        ' other value matches neither branch, so no rows are read and the method still returns
        ' True. NENDO is compared as a quoted string, TCD and HCD as unquoted numbers, and HCD is
        ' also limited to 1 through 887, the outer bounds of the two insurer ranges used for 率 and
        ' J0063 below.
        sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and " & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and   " & gikbn1.ToString & " = 0)" & " or " & "( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))" & "  and " & " tb1.HCD between 001 and 887 "

        Try
            Dim strSql As String

            ' The reader stays open for the whole loop; every Refer2 lookup and every UPDATE below
            ' runs while it is still positioned on a row of the same table.
            dr1 = db.ExecuteSql2(sql)

            ' With no matching rows the loop is skipped and nothing is written, but the method
            ' still reports success.
            If dr1.HasRows Then

                ' Each pass handles one JISY0812 row; every value below is recomputed from that
                ' row and its lookups, and nothing carries over from the previous row.
                Do While dr1.Read

                    '処理年度
                    Dim 処理年度 As Date = dr1("tb1_NENDO")
                    '保険者番号
                    Dim 保険者番号 As Decimal = dr1("tb1_HCD")
                    ' The local J15xx names do not match their source columns: J1501 and J1502
                    ' hold J0011 and J0012, but J1504, J1505 and J1506 hold J0015, J0016 and
                    ' J0017, skipping J0013 and J0014. The same shift holds in every later group
                    ' (J1514 holds J0035, for instance), so trace a value by its tb1_ alias, not
                    ' by the variable name.
                    Dim J1501 As Decimal = dr1("tb1_J0011")
                    Dim J1502 As Decimal = dr1("tb1_J0012")
                    Dim J1504 As Decimal = dr1("tb1_J0015")
                    Dim J1505 As Decimal = dr1("tb1_J0016")
                    Dim J1506 As Decimal = dr1("tb1_J0017")
                    ' Each lookup value comes from two Refer2 calls on the same column, one
                    ' against JISY08F222 and one against JISY08F22F, both filtered by the current
                    ' row's NENDO, TCD and HCD and joined with +. オ, カ, キ and ク come from J1502,
                    ' J1506, J1508 and J1509. オ and カ feed J0022/J0027 and J0063, キ feeds J0028
                    ' and 件数計1, and ク feeds J0029, 日数計1 and J0063.
                    Dim オ As Decimal = Refer2("JISY08F222", "J1502", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "") + Refer2("JISY08F22F", "J1502", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    Dim カ As Decimal = Refer2("JISY08F222", "J1506", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "") + Refer2("JISY08F22F", "J1506", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    Dim キ As Decimal = Refer2("JISY08F222", "J1508", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "") + Refer2("JISY08F22F", "J1508", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    Dim ク As Decimal = Refer2("JISY08F222", "J1509", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "") + Refer2("JISY08F22F", "J1509", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    ' Second stored group, from J0031 to J0037; J1516 is used only as the addend
                    ' to the rounded 80% figure in 給付対象者数4.
                    Dim J1511 As Decimal = dr1("tb1_J0031")
                    Dim J1512 As Decimal = dr1("tb1_J0032")
                    Dim J1514 As Decimal = dr1("tb1_J0035")
                    Dim J1515 As Decimal = dr1("tb1_J0036")
                    Dim J1516 As Decimal = dr1("tb1_J0037")
                    ' Same two-table lookup pattern for the J25xx columns. シ (J2502) and 日数キ
                    ' (J2506) feed J0042/J0047 and the J0063 formula. 日数ク (J2508) is added into
                    ' the count subtotal 件数計1, while 日数ケ (J2509) goes into the day subtotal 日数計1
                    ' and is subtracted in J0063.
                    Dim シ As Decimal = Refer2("JISY08F222", "J2502", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "") + Refer2("JISY08F22F", "J2502", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    Dim 日数キ As Decimal = Refer2("JISY08F222", "J2506", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "") + Refer2("JISY08F22F", "J2506", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    Dim 日数ク As Decimal = Refer2("JISY08F222", "J2508", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "") + Refer2("JISY08F22F", "J2508", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    Dim 日数ケ As Decimal = Refer2("JISY08F222", "J2509", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "") + Refer2("JISY08F22F", "J2509", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    ' J0051 to J0057 group, handled like the J0031 group: J1556 is added to the
                    ' rounded 80% of 被保険者数件数6.
                    Dim J1551 As Decimal = dr1("tb1_J0051")
                    Dim J1552 As Decimal = dr1("tb1_J0052")
                    Dim J1554 As Decimal = dr1("tb1_J0055")
                    Dim J1555 As Decimal = dr1("tb1_J0056")
                    Dim J1556 As Decimal = dr1("tb1_J0057")
                    ' J0071 to J0076 group; unlike the groups above, its benefit figure 給付対象者数7 is
                    ' J1572 as stored, with no percentage step.
                    Dim J1571 As Decimal = dr1("tb1_J0071")
                    Dim J1572 As Decimal = dr1("tb1_J0072")
                    Dim J1574 As Decimal = dr1("tb1_J0075")
                    Dim J1575 As Decimal = dr1("tb1_J0076")
                    ' J35xx lookups: シy3502 is written to J0082 and used in J0123, while シy3508
                    ' and シy3509 go both to their own columns and into the subtotals 件数計2 and
                    ' 日数計2.
                    Dim シy3502 As Decimal = Refer2("JISY08F222", "J3502", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "") + Refer2("JISY08F22F", "J3502", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    Dim シy3508 As Decimal = Refer2("JISY08F222", "J3508", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "") + Refer2("JISY08F22F", "J3508", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    Dim シy3509 As Decimal = Refer2("JISY08F222", "J3509", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "") + Refer2("JISY08F22F", "J3509", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    ' J0091 to J0096 group, used like the J0071 group, with 給付対象者数10 equal to
                    ' J1592.
                    Dim J1591 As Decimal = dr1("tb1_J0091")
                    Dim J1592 As Decimal = dr1("tb1_J0092")
                    Dim J1594 As Decimal = dr1("tb1_J0095")
                    Dim J1595 As Decimal = dr1("tb1_J0096")
                    ' J45xx lookups mirroring the J35xx ones, feeding J0102, J0108 and J0109, the
                    ' subtotals 件数計2/日数計2, and J0123.
                    Dim シy4502 As Decimal = Refer2("JISY08F222", "J4502", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "") + Refer2("JISY08F22F", "J4502", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    Dim シy4508 As Decimal = Refer2("JISY08F222", "J4508", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "") + Refer2("JISY08F22F", "J4508", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    Dim シy4509 As Decimal = Refer2("JISY08F222", "J4509", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "") + Refer2("JISY08F22F", "J4509", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    ' J0111 to J0116 group; 給付対象者数12 is J1712 as stored.
                    Dim J1711 As Decimal = dr1("tb1_J0111")
                    Dim J1712 As Decimal = dr1("tb1_J0112")
                    Dim J1714 As Decimal = dr1("tb1_J0115")
                    Dim J1715 As Decimal = dr1("tb1_J0116")
                    ' J0131 to J0136 group, whose benefit figure below also depends on 率.
                    Dim J1531 As Decimal = dr1("tb1_J0131")
                    Dim J1532 As Decimal = dr1("tb1_J0132")
                    Dim J1534 As Decimal = dr1("tb1_J0135")
                    Dim J1535 As Decimal = dr1("tb1_J0136")
                    ' J0141 to J0147 group; 給付対象者数14 adds J1546 to J1542 with no rounding.
                    Dim J1541 As Decimal = dr1("tb1_J0141")
                    Dim J1542 As Decimal = dr1("tb1_J0142")
                    Dim J1544 As Decimal = dr1("tb1_J0145")
                    Dim J1545 As Decimal = dr1("tb1_J0146")
                    Dim J1546 As Decimal = dr1("tb1_J0147")
                    ' J0161 to J0166 group, scaled below by 0.8 plus 率.
                    Dim J1611 As Decimal = dr1("tb1_J0161")
                    Dim J1612 As Decimal = dr1("tb1_J0162")
                    Dim J1614 As Decimal = dr1("tb1_J0165")
                    Dim J1615 As Decimal = dr1("tb1_J0166")
                    ' J0171 to J0177 group, combined the same way as the J0141 group.
                    Dim J1621 As Decimal = dr1("tb1_J0171")
                    Dim J1622 As Decimal = dr1("tb1_J0172")
                    Dim J1624 As Decimal = dr1("tb1_J0175")
                    Dim J1625 As Decimal = dr1("tb1_J0176")
                    Dim J1626 As Decimal = dr1("tb1_J0177")
                    '率
                    Dim 率 As Decimal = If(保険者番号 >= 1 And 保険者番号 <= 299, Refer2("基礎率", "率", "年度 = '" & 処理年度 & "' And 区分コード = 09", ""), If(保険者番号 >= 300 And 保険者番号 <= 887, Refer2("基礎率", "率", "年度 = '" & 処理年度 & "' And 区分コード = 13", ""), 0))
                    ' Group 1 of the first subtotal: the count is J0011 minus J0015 and the
                    ' benefit figure is J0012 plus J0017; the same formulas are repeated inline
                    ' for J0018 and J0019, so the two places must change together.
                    Dim 被保険者数件数2 As Decimal = J1501 - J1504
                    Dim 給付対象者数2 As Decimal = J1502 + J1506
                    Dim 被保険者数件数4 As Decimal = J1511 - J1514
                    ' 80% of the count is rounded by cm.Round with arguments 0 and 1 and formatted
                    ' as a group-separated integer string; the + with J1516 turns that string back
                    ' into a number before it lands in a Decimal. Example: J1511 = 105 and J1514 =
                    ' 5 give a count of 100, 80% of that is 80, and with J1516 = 3 the result is
                    ' 83.
                    Dim 給付対象者数4 As Decimal = String.Format("{0:###,###,###,##0}", cm.Round(被保険者数件数4 * 8 / 10, 0, 1)) + J1516
                    Dim 被保険者数件数6 As Decimal = J1551 - J1554
                    Dim 給付対象者数6 As Decimal = String.Format("{0:###,###,###,##0}", cm.Round(被保険者数件数6 * 8 / 10, 0, 1)) + J1556
                    ' 件数計1 mixes the three derived counts with the lookups キ and 日数ク, and 日数計1
                    ' uses the paired lookups ク and 日数ケ; J0061 and J0062 rebuild these sums
                    ' inline, so both places must change together.
                    Dim 件数計1 As Decimal = 被保険者数件数2 + キ + 被保険者数件数4 + 日数ク + 被保険者数件数6
                    Dim 日数計1 As Decimal = 給付対象者数2 + ク + 給付対象者数4 + 日数ケ + 給付対象者数6
                    ' Groups 7, 10 and 12 follow one pattern: the count is the group's first
                    ' stored column minus its J15x4/J17x4 value, and the benefit figure is the
                    ' second stored column unchanged.
                    Dim 被保険者数件数7 As Decimal = J1571 - J1574
                    Dim 給付対象者数7 As Decimal = J1572
                    Dim 被保険者数件数10 As Decimal = J1591 - J1594
                    Dim 給付対象者数10 As Decimal = J1592
                    Dim 被保険者数件数12 As Decimal = J1711 - J1714
                    Dim 給付対象者数12 As Decimal = J1712
                    ' 件数計2 adds the J3508/J4508 lookups to the three counts, and 日数計2 adds the
                    ' J3509/J4509 lookups to the three benefit figures; J0121 and J0122 repeat
                    ' these sums inline.
                    Dim 件数計2 As Decimal = 被保険者数件数7 + シy3508 + 被保険者数件数10 + シy4508 + 被保険者数件数12
                    Dim 日数計2 As Decimal = 給付対象者数7 + シy3509 + 給付対象者数10 + シy4509 + 給付対象者数12
                    Dim 被保険者数件数13 As Decimal = J1531 - J1534
                    ' Group 13 rounds its two parts separately, 80% of the count and the count
                    ' times 率, each through cm.Round and the same formatting, and then adds them.
                    ' Example: a count of 100 with 率 = 0.05 gives 80 + 5 = 85. Because of the
                    ' separate rounding it can differ from group 16, which rounds once: with a
                    ' count of 3 and 率 = 0.25, 2.4 and 0.75 are rounded individually, while group
                    ' 16 would round 3.15.
                    Dim 給付対象者数13ア As Decimal = String.Format("{0:###,###,###,##0}", cm.Round(被保険者数件数13 * 8 / 10, 0, 1))
                    Dim 給付対象者数13イ As Decimal = String.Format("{0:###,###,###,##0}", cm.Round(被保険者数件数13 * 率, 0, 1))
                    Dim 給付対象者数13 As Decimal = 給付対象者数13ア + 給付対象者数13イ
                    Dim 被保険者数件数14 As Decimal = J1541 - J1544
                    Dim 給付対象者数14 As Decimal = J1542 + J1546
                    ' The third subtotal covers only groups 13 and 14, with no lookup values
                    ' added.
                    Dim 件数計3 As Decimal = 被保険者数件数13 + 被保険者数件数14
                    Dim 日数計3 As Decimal = 給付対象者数13 + 給付対象者数14
                    Dim 被保険者数件数16 As Decimal = J1611 - J1614
                    ' Uses a single factor of 0.8 plus 率 and one rounding; with a count of 200 and
                    ' 率 = 0.05, the factor is 0.85 and the unrounded value is 170.
                    Dim 給付対象者数16 As Decimal = String.Format("{0:###,###,###,##0}", cm.Round(被保険者数件数16 * (0.8 + 率), 0, 1))
                    Dim 被保険者数件数17 As Decimal = J1621 - J1624
                    Dim 給付対象者数17 As Decimal = J1622 + J1626
                    ' Fourth subtotal, from groups 16 and 17; together with the other three it
                    ' forms the grand totals.
                    Dim 件数計4 As Decimal = 被保険者数件数16 + 被保険者数件数17
                    Dim 日数計4 As Decimal = 給付対象者数16 + 給付対象者数17
                    ' The grand totals serve here only for the J0193 ratio and its zero check;
                    ' J0191 and J0192 rebuild the same sums inline.
                    Dim 件数総計 As Decimal = 件数計1 + 件数計2 + 件数計3 + 件数計4
                    Dim 日数総計 As Decimal = 日数計1 + 日数計2 + 日数計3 + 日数計4

                    ' A new statement is built for each row. Because & binds more loosely than +
                    ' and -, each arithmetic expression on the right is evaluated as a number
                    ' before it is appended as text.
                    strSql = "UPDATE JISY0812 SET "
                    ' 率 is the 基礎率 value for the row's year, using 区分コード 09 when the insurer
                    ' number is 1 to 299 and 13 when it is 300 to 887, and 0 otherwise. For
                    ' example, an HCD of 150 uses 09 and 450 uses 13. It is written to J0001 and
                    ' drives groups 13 and 16.
                    strSql += " J0001 =  " & 率
                    ' J0013 is J0011 − J0012 − J0015 − J0016, for example 100 − 60 − 5 − 10 = 25;
                    ' every group's third column below follows the same
                    ' first-minus-second-fourth-fifth pattern.
                    strSql += ",J0013 =  " & J1501 - J1502 - J1504 - J1505
                    strSql += ",J0018 =  " & J1501 - J1504
                    strSql += ",J0019 =  " & J1502 + J1506
                    ' Columns taken straight from a lookup without a local variable, such as J0021
                    ' from J1501, repeat the two-table Refer2 pattern inline, so each one adds two
                    ' more queries per row.
                    strSql += ",J0021 =  " & Refer2("JISY08F222", "J1501", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "") + Refer2("JISY08F22F", "J1501", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    strSql += ",J0022 =  " & オ
                    strSql += ",J0023 =  " & Refer2("JISY08F222", "J1503", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "") + Refer2("JISY08F22F", "J1503", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    strSql += ",J0025 =  " & Refer2("JISY08F222", "J1504", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "") + Refer2("JISY08F22F", "J1504", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    strSql += ",J0026 =  " & Refer2("JISY08F222", "J1505", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "") + Refer2("JISY08F22F", "J1505", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    strSql += ",J0027 =  " & カ
                    strSql += ",J0028 =  " & キ
                    strSql += ",J0029 =  " & ク
                    strSql += ",J0033 =  " & J1511 - J1512 - J1514 - J1515
                    strSql += ",J0038 =  " & J1511 - J1514
                    strSql += ",J0039 =  " & 給付対象者数4
                    strSql += ",J0041 =  " & Refer2("JISY08F222", "J2501", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "") + Refer2("JISY08F22F", "J2501", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    strSql += ",J0042 =  " & シ
                    strSql += ",J0043 =  " & Refer2("JISY08F222", "J2503", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "") + Refer2("JISY08F22F", "J2503", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    strSql += ",J0045 =  " & Refer2("JISY08F222", "J2504", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "") + Refer2("JISY08F22F", "J2504", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    strSql += ",J0046 =  " & Refer2("JISY08F222", "J2505", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "") + Refer2("JISY08F22F", "J2505", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    strSql += ",J0047 =  " & 日数キ
                    strSql += ",J0048 =  " & 日数ク
                    strSql += ",J0049 =  " & 日数ケ
                    strSql += ",J0053 =  " & J1551 - J1552 - J1554 - J1555
                    strSql += ",J0058 =  " & J1551 - J1554
                    strSql += ",J0059 =  " & 給付対象者数6
                    strSql += ",J0061 =  " & 被保険者数件数2 + キ + 被保険者数件数4 + 日数ク + 被保険者数件数6
                    strSql += ",J0062 =  " & 給付対象者数2 + ク + 給付対象者数4 + 日数ケ + 給付対象者数6
                    ' J0063 is filled only for insurer numbers 1 to 299 and is 0 otherwise: オ + カ
                    ' − ク plus (シ + 日数キ − 日数ケ). Example: オ 10, カ 20, ク 5, シ 8, 日数キ 4 and 日数ケ 2
                    ' give 25 + 10 = 35.
                    strSql += ",J0063 =  " & If(保険者番号 >= 1 And 保険者番号 <= 299, オ + カ - ク + (シ + 日数キ - 日数ケ), 0)
                    strSql += ",J0073 =  " & J1571 - J1572 - J1574 - J1575
                    strSql += ",J0078 =  " & J1571 - J1574
                    strSql += ",J0079 =  " & J1572
                    strSql += ",J0081 =  " & Refer2("JISY08F222", "J3501", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "") + Refer2("JISY08F22F", "J3501", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    strSql += ",J0082 =  " & シy3502
                    strSql += ",J0083 =  " & Refer2("JISY08F222", "J3503", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "") + Refer2("JISY08F22F", "J3503", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    strSql += ",J0085 =  " & Refer2("JISY08F222", "J3504", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "") + Refer2("JISY08F22F", "J3504", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    strSql += ",J0086 =  " & Refer2("JISY08F222", "J3505", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "") + Refer2("JISY08F22F", "J3505", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    strSql += ",J0088 =  " & シy3508
                    strSql += ",J0089 =  " & シy3509
                    strSql += ",J0093 =  " & J1591 - J1592 - J1594 - J1595
                    strSql += ",J0098 =  " & J1591 - J1594
                    strSql += ",J0099 =  " & J1592
                    strSql += ",J0101 =  " & Refer2("JISY08F222", "J4501", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "") + Refer2("JISY08F22F", "J4501", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    strSql += ",J0102 =  " & シy4502
                    strSql += ",J0103 =  " & Refer2("JISY08F222", "J4503", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "") + Refer2("JISY08F22F", "J4503", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    strSql += ",J0105 =  " & Refer2("JISY08F222", "J4504", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "") + Refer2("JISY08F22F", "J4504", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    strSql += ",J0106 =  " & Refer2("JISY08F222", "J4505", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "") + Refer2("JISY08F22F", "J4505", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr1("tb1_TCD") & " And " & "HCD" & " = " & dr1("tb1_HCD"), "")
                    strSql += ",J0108 =  " & シy4508
                    strSql += ",J0109 =  " & シy4509
                    strSql += ",J0113 =  " & J1711 - J1712 - J1714 - J1715
                    strSql += ",J0118 =  " & J1711 - J1714
                    strSql += ",J0119 =  " & J1712
                    strSql += ",J0121 =  " & 被保険者数件数7 + シy3508 + 被保険者数件数10 + シy4508 + 被保険者数件数12
                    strSql += ",J0122 =  " & 給付対象者数7 + シy3509 + 給付対象者数10 + シy4509 + 給付対象者数12
                    ' J0123 uses the same insurer range as J0063: (シy3502 − シy3509) + (シy4502 −
                    ' シy4509), for example 50 − 20 + (30 − 10) = 50, and it is 0 for numbers
                    ' outside 1 to 299.
                    strSql += ",J0123 =  " & If(保険者番号 >= 1 And 保険者番号 <= 299, シy3502 - シy3509 + (シy4502 - シy4509), 0)
                    strSql += ",J0133 =  " & J1531 - J1532 - J1534 - J1535
                    strSql += ",J0138 =  " & J1531 - J1534
                    ' Group 13's written benefit figure is the sum of its two separately rounded
                    ' parts, not a single rounding.
                    strSql += ",J0139 =  " & 給付対象者数13
                    strSql += ",J0143 =  " & J1541 - J1542 - J1544 - J1545
                    strSql += ",J0148 =  " & J1541 - J1544
                    strSql += ",J0149 =  " & J1542 + J1546
                    strSql += ",J0151 =  " & 被保険者数件数13 + 被保険者数件数14
                    strSql += ",J0152 =  " & 給付対象者数13 + 給付対象者数14
                    strSql += ",J0163 =  " & J1611 - J1612 - J1614 - J1615
                    strSql += ",J0168 =  " & J1611 - J1614
                    strSql += ",J0169 =  " & 給付対象者数16
                    strSql += ",J0173 =  " & J1621 - J1622 - J1624 - J1625
                    strSql += ",J0178 =  " & J1621 - J1624
                    strSql += ",J0179 =  " & J1622 + J1626
                    strSql += ",J0181 =  " & 被保険者数件数16 + 被保険者数件数17
                    strSql += ",J0182 =  " & 給付対象者数16 + 給付対象者数17
                    strSql += ",J0191 =  " & 件数計1 + 件数計2 + 件数計3 + 件数計4
                    strSql += ",J0192 =  " & 日数計1 + 日数計2 + 日数計3 + 日数計4
                    ' The ratio of the day total to the count total is rounded to 8 places by
                    ' cm.Round and formatted with exactly 8 decimals; a zero count total writes 0
                    ' instead, which also avoids a Decimal division by zero. Example: 300 / 200 is
                    ' written as 1.50000000.
                    strSql += ",J0193 =  " & If(件数総計 = 0, 0, String.Format("{0:###########0.00000000}", cm.Round(日数総計 / 件数総計, 8, 0)))
                    ' Each UPDATE targets the row just read by its PKSEQ, so the new values land
                    ' on the same record the stored figures came from.
                    strSql += " where PKSEQ = " & dr1("tb1_PKSEQ") & ";"

                    'SQL実行 更新
                    db.ExecuteSql(strSql)

                Loop

            End If

            ' Reached only after every row's UPDATE has run; an exception on a later row leaves
            ' the earlier rows' UPDATEs already issued.
            rtn = True

        Catch ex As Exception
            ' Wraps any failure, whether from the select, a Refer2 lookup, a conversion or an
            ' UPDATE, prefixing the method name to the message and keeping the original as
            ' InnerException.
            Throw New Exception("J07021更 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure, so the reader is released even when the loop stops
            ' midway.
            If dr1 IsNot Nothing Then
                dr1.Dispose()
            End If
        End Try

        Return rtn

    End Function

End Class
