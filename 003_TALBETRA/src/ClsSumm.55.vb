' Rebuilds one aggregate report row, numbered 888, in JBNC11A for the current year (gﾈﾝﾄﾞ) and
' prefecture (gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ). Its source is the JISNC11A rows whose report numbers lie between
' 300 and 887 and whose 報告マスタ entry has J_ADD set to 1. JBC11集2A sums each source column across
' those reports in one grouped query and reads the single resulting row into Decimal locals. It
' then derives the balancing columns (each …3 column as …1 minus …2 minus …6) and the 609x/709x
' total columns. It deletes the previous 888 row and inserts the new one through db as literal SQL
' text. The year and prefecture globals must be set before the call, because both queries and the
' check key read them.
Option Strict Off
Option Explicit On

Partial Public Class ClsSumm

    ' j_add加算法
    Public Function JBC11集2A() As Boolean

        ' Declared outside the Try so the Finally block can dispose it whether the query succeeded
        ' or failed, and skip it when ExecuteSql2 threw before assigning it.
        Dim dtr As Odbc.OdbcDataReader = Nothing
        ' Becomes True only once the whole sequence completes; because the Catch rethrows, a
        ' failure reaches the caller as an exception rather than as a False result.
        Dim ret As Boolean = False

        Dim strSQL_u As String
        Dim strSQL_i As String
        Dim strSQL_s As String
        Dim w_chkkey As String
        ' Division code written into the DIV column of the inserted row; the same digits also
        ' close the check key.
        Dim w_div As String = "02"

        ' The check key joins the four-digit year, six zeros, the two-digit prefecture number and
        ' then 888 plus 02, the same report number and division inserted below. For prefecture 5
        ' it is yyyy + "000000" + "05" + "88802", 17 characters in all.
        w_chkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & "88802"
        ' Only the prefecture's previous 888 row for this year is removed, so other report numbers
        ' in JBNC11A are untouched; the statement is only built here and runs later.
        strSQL_u = "delete from JBNC11A"
        ' NENDO is compared as quoted text using gﾈﾝﾄﾞ's default string form, not the yyyy format
        ' used in the key, while TCD and HCD are compared as unquoted numbers.
        strSQL_u += " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and hcd = 888;"

        ' NENDO and TCD are each fixed to one value and the grouping is on just those two columns,
        ' so the query yields at most one row: one when any report qualifies, none otherwise.
        strSQL_s = "select "
        ' Each sum is fetched below by its tb1_ alias, so renaming an alias here means changing
        ' the matching dtr lookup as well.
        strSQL_s += " NENDO as tb1_NENDO "
        strSQL_s += ",TCD   as tb1_TCD "
        strSQL_s += ",sum(J1101) as tb1_J1101"
        strSQL_s += ",sum(J1102) as tb1_J1102"
        strSQL_s += ",sum(J1106) as tb1_J1106"
        strSQL_s += ",sum(J1111) as tb1_J1111"
        strSQL_s += ",sum(J1112) as tb1_J1112"
        strSQL_s += ",sum(J1116) as tb1_J1116"
        strSQL_s += ",sum(J1121) as tb1_J1121"
        strSQL_s += ",sum(J1122) as tb1_J1122"
        strSQL_s += ",sum(J1126) as tb1_J1126"
        strSQL_s += ",sum(J1131) as tb1_J1131"
        strSQL_s += ",sum(J1132) as tb1_J1132"
        strSQL_s += ",sum(J1136) as tb1_J1136"
        strSQL_s += ",sum(J6011) as tb1_J6011"
        strSQL_s += ",sum(J6012) as tb1_J6012"
        strSQL_s += ",sum(J6016) as tb1_J6016"
        strSQL_s += ",sum(J6021) as tb1_J6021"
        strSQL_s += ",sum(J6022) as tb1_J6022"
        strSQL_s += ",sum(J6026) as tb1_J6026"
        strSQL_s += ",sum(J6032) as tb1_J6032"
        strSQL_s += ",sum(J6036) as tb1_J6036"
        strSQL_s += ",sum(J6061) as tb1_J6061"
        strSQL_s += ",sum(J6062) as tb1_J6062"
        strSQL_s += ",sum(J6066) as tb1_J6066"
        strSQL_s += ",sum(J6081) as tb1_J6081"
        strSQL_s += ",sum(J6082) as tb1_J6082"
        strSQL_s += ",sum(J6086) as tb1_J6086"
        strSQL_s += ",sum(J7011) as tb1_J7011"
        strSQL_s += ",sum(J7012) as tb1_J7012"
        strSQL_s += ",sum(J7016) as tb1_J7016"
        strSQL_s += ",sum(J7021) as tb1_J7021"
        strSQL_s += ",sum(J7022) as tb1_J7022"
        strSQL_s += ",sum(J7026) as tb1_J7026"
        strSQL_s += ",sum(J7032) as tb1_J7032"
        strSQL_s += ",sum(J7036) as tb1_J7036"
        strSQL_s += ",sum(J7061) as tb1_J7061"
        strSQL_s += ",sum(J7062) as tb1_J7062"
        strSQL_s += ",sum(J7066) as tb1_J7066"
        strSQL_s += ",sum(J7081) as tb1_J7081"
        strSQL_s += ",sum(J7082) as tb1_J7082"
        strSQL_s += ",sum(J7086) as tb1_J7086"
        strSQL_s += " from JISNC11A as tb1"
        strSQL_s += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL_s += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' The 888 summary lies outside this range, so an earlier summary never feeds back into the
        ' new totals.
        strSQL_s += " and  tb1.HCD between 300 and 887 "
        ' The correlated subquery keeps a report only when its 報告マスタ row for the same TCD and HCD
        ' has J_ADD = 1. With no master row it yields NULL, the comparison is not true, and the
        ' report is left out. More than one master row for a pair makes the subquery fail in the
        ' database.
        strSQL_s += " and   (select J_ADD from 報告マスタ where  TCD = tb1.TCD "
        strSQL_s += " and  HCD = tb1.HCD)  = 1"
        strSQL_s += " group by nendo, tcd;"
        Try
            ' The delete runs after the sums have been read, just before the insert. When no report
            ' qualifies, the old summary is still removed and nothing replaces it, and the method
            ' still returns True.
            dtr = db.ExecuteSql2(strSQL_s)
            If dtr.HasRows Then
                ' A single Read is enough because the grouped query returns at most one row.
                dtr.Read()

                '2012.06 int→decimal
                Dim wｼﾖｳﾆｭｳ_BS_普通銀行預金 As Decimal
                Dim wｼﾖｳﾆｭｳ_BS_その他の金融機関への預金 As Decimal
                Dim wｼﾖｳﾆｭｳ_BS_貸倒引当金 As Decimal
                Dim wｼﾖｳﾆｭｳ_BS_本年度末残高_B1 As Decimal

                Dim wｼﾖｳﾆｭｳ_BS_定期性貯蓄 As Decimal
                Dim wｼﾖｳﾆｭｳ_BS_他会計に対する預金 As Decimal
                Dim wｼﾖｳﾆｭｳ_BS_その他の預金 As Decimal
                Dim wｼﾖｳﾆｭｳ_BS_本年度末残高_B2 As Decimal

                Dim wｼﾖｳﾆｭｳ_BS_現金計 As Decimal
                Dim wｼﾖｳﾆｭｳ_BS_定額貯金 As Decimal
                Dim wｼﾖｳﾆｭｳ_BS_据置貯金 As Decimal
                Dim wｼﾖｳﾆｭｳ_BS_本年度末残高_B3 As Decimal

                Dim wｼﾖｳﾆｭｳ_BS_自動車共済掛金 As Decimal
                Dim wｼﾖｳﾆｭｳ_BS_建物共済掛金 As Decimal
                Dim wｼﾖｳﾆｭｳ_BS_動産総合共済掛金 As Decimal
                Dim wｼﾖｳﾆｭｳ_BS_本年度末残高_B4 As Decimal

                Dim wｼﾖｳﾆｭｳ_BS_国債 As Decimal
                Dim wｼﾖｳﾆｭｳ_BS_地方債 As Decimal
                Dim wｼﾖｳﾆｭｳ_BS_政府関係機関債 As Decimal
                Dim wｼﾖｳﾆｭｳ_BS_本年度末残高_B5 As Decimal

                Dim wｼﾖｳﾆｭｳ_BS_現金 As Decimal
                Dim wｼﾖｳﾆｭｳ_BS_備品 As Decimal
                Dim wｼﾖｳﾆｭｳ_BS_本年度末残高_K1 As Decimal

                Dim wｼﾖｳﾆｭｳ_BS_国債_S5 As Decimal
                Dim wｼﾖｳﾆｭｳ_BS_地方債_S5 As Decimal
                Dim wｼﾖｳﾆｭｳ_BS_政府関係機関債_S5 As Decimal
                Dim wｼﾖｳﾆｭｳ_BS_金額計_S5 As Decimal

                Dim wｼﾖｳﾆｭｳ_PL_科目1_今年度 As Decimal '2012.06 int→decimal
                Dim wｼﾖｳﾆｭｳ_PL_科目1_前年度 As Decimal '2012.06 int→decimal
                Dim wｼﾖｳﾆｭｳ_PL_対前年度差_P1 As Decimal
                Dim wｼﾖｳﾆｭｳ_PL_科目1_内訳_S1 As Decimal

                Dim wｼﾖｳﾆｭｳ_PL_科目2_今年度 As Decimal '2012.06 int→decimal
                Dim wｼﾖｳﾆｭｳ_PL_科目2_前年度 As Decimal '2012.06 int→decimal
                Dim wｼﾖｳﾆｭｳ_PL_対前年度差_P2 As Decimal
                Dim wｼﾖｳﾆｭｳ_PL_補助_科目2_内訳_S2 As Decimal

                Dim wｼﾖｳﾆｭｳ_PL_科目3_今年度 As Decimal '2012.06 int→decimal
                Dim wｼﾖｳﾆｭｳ_PL_科目3_前年度 As Decimal '2012.06 int→decimal
                Dim wｼﾖｳﾆｭｳ_PL_対前年度差_P3 As Decimal
                Dim wｼﾖｳﾆｭｳ_PL_科目3_内訳_S3 As Decimal

                Dim wｼﾖｳﾆｭｳ_PL_科目4_今年度 As Decimal '2012.06 int→decimal

                Dim w改_JB6013 As Decimal
                Dim w改_JB6033 As Decimal
                Dim w改_JB6063 As Decimal
                Dim w改_JB6083 As Decimal
                Dim w改_JB7013 As Decimal
                Dim w改_JB7033 As Decimal
                Dim w改_JB7063 As Decimal
                Dim w改_JB7083 As Decimal


                ' Each local takes the sum of exactly the column named on its line. Every derived
                ' value below is built from these locals, so the column a local holds, not its
                ' name, decides what is inserted where.
                wｼﾖｳﾆｭｳ_BS_普通銀行預金 = dtr("tb1_J1101")
                wｼﾖｳﾆｭｳ_BS_その他の金融機関への預金 = dtr("tb1_J1102")
                wｼﾖｳﾆｭｳ_BS_貸倒引当金 = dtr("tb1_J1106")   'これは引く
                wｼﾖｳﾆｭｳ_BS_本年度末残高_B1 = dtr("tb1_J1111")

                wｼﾖｳﾆｭｳ_BS_定期性貯蓄 = dtr("tb1_J1112")
                wｼﾖｳﾆｭｳ_BS_他会計に対する預金 = dtr("tb1_J1116")
                wｼﾖｳﾆｭｳ_BS_その他の預金 = dtr("tb1_J1121")
                wｼﾖｳﾆｭｳ_BS_本年度末残高_B2 = dtr("tb1_J1122")

                wｼﾖｳﾆｭｳ_BS_現金計 = dtr("tb1_J1126")
                wｼﾖｳﾆｭｳ_BS_定額貯金 = dtr("tb1_J1131")
                wｼﾖｳﾆｭｳ_BS_据置貯金 = dtr("tb1_J1132")
                wｼﾖｳﾆｭｳ_BS_本年度末残高_B3 = dtr("tb1_J1136")

                wｼﾖｳﾆｭｳ_BS_自動車共済掛金 = dtr("tb1_J6011")
                wｼﾖｳﾆｭｳ_BS_建物共済掛金 = dtr("tb1_J6012")
                wｼﾖｳﾆｭｳ_BS_動産総合共済掛金 = dtr("tb1_J6016")
                wｼﾖｳﾆｭｳ_BS_本年度末残高_B4 = dtr("tb1_J6021")

                wｼﾖｳﾆｭｳ_BS_国債 = dtr("tb1_J6022")
                wｼﾖｳﾆｭｳ_BS_地方債 = dtr("tb1_J6026")
                wｼﾖｳﾆｭｳ_BS_政府関係機関債 = dtr("tb1_J6032")
                wｼﾖｳﾆｭｳ_BS_本年度末残高_B5 = dtr("tb1_J6036")

                wｼﾖｳﾆｭｳ_BS_現金 = dtr("tb1_J6061")
                wｼﾖｳﾆｭｳ_BS_備品 = dtr("tb1_J6062")
                wｼﾖｳﾆｭｳ_BS_本年度末残高_K1 = dtr("tb1_J6066")

                wｼﾖｳﾆｭｳ_BS_国債_S5 = dtr("tb1_J6081")
                wｼﾖｳﾆｭｳ_BS_地方債_S5 = dtr("tb1_J6082")
                wｼﾖｳﾆｭｳ_BS_政府関係機関債_S5 = dtr("tb1_J6086")
                wｼﾖｳﾆｭｳ_BS_金額計_S5 = dtr("tb1_J7011")

                wｼﾖｳﾆｭｳ_PL_科目1_今年度 = dtr("tb1_J7012")
                wｼﾖｳﾆｭｳ_PL_科目1_前年度 = dtr("tb1_J7016")
                wｼﾖｳﾆｭｳ_PL_対前年度差_P1 = dtr("tb1_J7021")
                wｼﾖｳﾆｭｳ_PL_科目1_内訳_S1 = dtr("tb1_J7022")

                wｼﾖｳﾆｭｳ_PL_科目2_今年度 = dtr("tb1_J7026")
                wｼﾖｳﾆｭｳ_PL_科目2_前年度 = dtr("tb1_J7032")
                wｼﾖｳﾆｭｳ_PL_対前年度差_P2 = dtr("tb1_J7036")
                wｼﾖｳﾆｭｳ_PL_補助_科目2_内訳_S2 = dtr("tb1_J7061")
                wｼﾖｳﾆｭｳ_PL_科目3_今年度 = dtr("tb1_J7062")
                wｼﾖｳﾆｭｳ_PL_科目3_前年度 = dtr("tb1_J7066")
                wｼﾖｳﾆｭｳ_PL_対前年度差_P3 = dtr("tb1_J7081")
                wｼﾖｳﾆｭｳ_PL_科目3_内訳_S3 = dtr("tb1_J7082")
                wｼﾖｳﾆｭｳ_PL_科目4_今年度 = dtr("tb1_J7086")


                ' The eight w改 values repeat the differences computed inline for JB6013, JB6033,
                ' JB6063, JB6083, JB7013, JB7033, JB7063 and JB7083, so the …93 totals below equal
                ' the sum of those inserted columns. Example: J6011 = 500, J6012 = 200 and J6016 =
                ' 100 give 200.
                w改_JB6013 = wｼﾖｳﾆｭｳ_BS_自動車共済掛金 - wｼﾖｳﾆｭｳ_BS_建物共済掛金 -
                          wｼﾖｳﾆｭｳ_BS_動産総合共済掛金
                ' The 603x group has no first column, so the difference starts from zero: J6032 =
                ' 40 and J6036 = 10 give -50.
                w改_JB6033 = 0 - wｼﾖｳﾆｭｳ_BS_政府関係機関債 - wｼﾖｳﾆｭｳ_BS_本年度末残高_B5
                w改_JB6063 = wｼﾖｳﾆｭｳ_BS_現金 - wｼﾖｳﾆｭｳ_BS_備品 -
                          wｼﾖｳﾆｭｳ_BS_本年度末残高_K1
                w改_JB6083 = wｼﾖｳﾆｭｳ_BS_国債_S5 - wｼﾖｳﾆｭｳ_BS_地方債_S5 -
                          wｼﾖｳﾆｭｳ_BS_政府関係機関債_S5
                w改_JB7013 = wｼﾖｳﾆｭｳ_BS_金額計_S5 - wｼﾖｳﾆｭｳ_PL_科目1_今年度 -
                          wｼﾖｳﾆｭｳ_PL_科目1_前年度
                ' As with JB6033, the 703x group has no first column, so its difference also
                ' starts from zero.
                w改_JB7033 = 0 - wｼﾖｳﾆｭｳ_PL_科目2_前年度 - wｼﾖｳﾆｭｳ_PL_対前年度差_P2
                w改_JB7063 = wｼﾖｳﾆｭｳ_PL_補助_科目2_内訳_S2 - wｼﾖｳﾆｭｳ_PL_科目3_今年度 -
                          wｼﾖｳﾆｭｳ_PL_科目3_前年度
                w改_JB7083 = wｼﾖｳﾆｭｳ_PL_対前年度差_P3 - wｼﾖｳﾆｭｳ_PL_科目3_内訳_S3 -
                          wｼﾖｳﾆｭｳ_PL_科目4_今年度


                ' The column order here must match the order of the values appended after values(.
                ' Each group …1, …2, …3, …6 takes the two sums, then the derived …3 difference,
                ' then the …6 sum.
                strSQL_i = "insert into JBNC11A("
                strSQL_i += "  NENDO"
                strSQL_i += " ,TUKI"
                strSQL_i += " ,TCD"
                strSQL_i += " ,HCD"
                strSQL_i += " ,DIV"
                strSQL_i += " ,CHKKEY"
                strSQL_i += " ,JB1101"
                strSQL_i += " ,JB1102"
                strSQL_i += " ,JB1103"
                strSQL_i += " ,JB1106"
                strSQL_i += " ,JB1111"
                strSQL_i += " ,JB1112"
                strSQL_i += " ,JB1113"
                strSQL_i += " ,JB1116"
                strSQL_i += " ,JB1121"
                strSQL_i += " ,JB1122"
                strSQL_i += " ,JB1123"
                strSQL_i += " ,JB1126"
                strSQL_i += " ,JB1131"
                strSQL_i += " ,JB1132"
                strSQL_i += " ,JB1133"
                strSQL_i += " ,JB1136"
                strSQL_i += " ,JB6011"
                strSQL_i += " ,JB6012"
                strSQL_i += " ,JB6013"
                strSQL_i += " ,JB6016"
                strSQL_i += " ,JB6021"
                strSQL_i += " ,JB6022"
                strSQL_i += " ,JB6023"
                strSQL_i += " ,JB6026"
                strSQL_i += " ,JB6032"
                strSQL_i += " ,JB6033"
                strSQL_i += " ,JB6036"
                strSQL_i += " ,JB6061"
                strSQL_i += " ,JB6062"
                strSQL_i += " ,JB6063"
                strSQL_i += " ,JB6066"
                strSQL_i += " ,JB6081"
                strSQL_i += " ,JB6082"
                strSQL_i += " ,JB6083"
                strSQL_i += " ,JB6086"
                strSQL_i += " ,JB6091"
                strSQL_i += " ,JB6092"
                strSQL_i += " ,JB6093"
                strSQL_i += " ,JB6096"
                strSQL_i += " ,JB7011"
                strSQL_i += " ,JB7012"
                strSQL_i += " ,JB7013"
                strSQL_i += " ,JB7016"
                strSQL_i += " ,JB7021"
                strSQL_i += " ,JB7022"
                strSQL_i += " ,JB7023"
                strSQL_i += " ,JB7026"
                strSQL_i += " ,JB7032"
                strSQL_i += " ,JB7033"
                strSQL_i += " ,JB7036"
                strSQL_i += " ,JB7061"
                strSQL_i += " ,JB7062"
                strSQL_i += " ,JB7063"
                strSQL_i += " ,JB7066"
                strSQL_i += " ,JB7081"
                strSQL_i += " ,JB7082"
                strSQL_i += " ,JB7083"
                strSQL_i += " ,JB7086"
                strSQL_i += " ,JB7091"
                strSQL_i += " ,JB7092"
                strSQL_i += " ,JB7093"
                strSQL_i += " ,JB7096"
                strSQL_i += ")"
                strSQL_i += " values("

                '年度
                strSQL_i += " '" & dtr("tb1_NENDO") & "'"
                ' TUKI is left null for the summary row.
                strSQL_i += ",null"
                '都道府県
                strSQL_i += "," & dtr("tb1_TCD")
                '報告書番号
                strSQL_i += "," & 888
                ' Appended without quotes, so the SQL carries 02 as a bare number, unlike the
                ' quoted check key.
                strSQL_i += "," & w_div
                strSQL_i += ",'" & w_chkkey & "'"

                '報告書番号固有
                strSQL_i += "," & wｼﾖｳﾆｭｳ_BS_普通銀行預金
                strSQL_i += "," & wｼﾖｳﾆｭｳ_BS_その他の金融機関への預金
                strSQL_i += "," & wｼﾖｳﾆｭｳ_BS_普通銀行預金 -
                    wｼﾖｳﾆｭｳ_BS_その他の金融機関への預金 - wｼﾖｳﾆｭｳ_BS_貸倒引当金
                strSQL_i += "," & wｼﾖｳﾆｭｳ_BS_貸倒引当金
                strSQL_i += "," & wｼﾖｳﾆｭｳ_BS_本年度末残高_B1
                strSQL_i += "," & wｼﾖｳﾆｭｳ_BS_定期性貯蓄
                strSQL_i += "," & wｼﾖｳﾆｭｳ_BS_本年度末残高_B1 -
                    wｼﾖｳﾆｭｳ_BS_定期性貯蓄 - wｼﾖｳﾆｭｳ_BS_他会計に対する預金
                strSQL_i += "," & wｼﾖｳﾆｭｳ_BS_他会計に対する預金
                strSQL_i += "," & wｼﾖｳﾆｭｳ_BS_その他の預金
                strSQL_i += "," & wｼﾖｳﾆｭｳ_BS_本年度末残高_B2
                strSQL_i += "," & wｼﾖｳﾆｭｳ_BS_その他の預金 -
                    wｼﾖｳﾆｭｳ_BS_本年度末残高_B2 - wｼﾖｳﾆｭｳ_BS_現金計
                strSQL_i += "," & wｼﾖｳﾆｭｳ_BS_現金計
                strSQL_i += "," & wｼﾖｳﾆｭｳ_BS_定額貯金
                strSQL_i += "," & wｼﾖｳﾆｭｳ_BS_据置貯金
                strSQL_i += "," & wｼﾖｳﾆｭｳ_BS_定額貯金 - wｼﾖｳﾆｭｳ_BS_据置貯金 -
                    wｼﾖｳﾆｭｳ_BS_本年度末残高_B3
                strSQL_i += "," & wｼﾖｳﾆｭｳ_BS_本年度末残高_B3
                strSQL_i += "," & wｼﾖｳﾆｭｳ_BS_自動車共済掛金
                strSQL_i += "," & wｼﾖｳﾆｭｳ_BS_建物共済掛金
                strSQL_i += "," & wｼﾖｳﾆｭｳ_BS_自動車共済掛金 - wｼﾖｳﾆｭｳ_BS_建物共済掛金 -
                    wｼﾖｳﾆｭｳ_BS_動産総合共済掛金
                strSQL_i += "," & wｼﾖｳﾆｭｳ_BS_動産総合共済掛金
                strSQL_i += "," & wｼﾖｳﾆｭｳ_BS_本年度末残高_B4
                strSQL_i += "," & wｼﾖｳﾆｭｳ_BS_国債
                strSQL_i += "," & wｼﾖｳﾆｭｳ_BS_本年度末残高_B4 - wｼﾖｳﾆｭｳ_BS_国債 -
                    wｼﾖｳﾆｭｳ_BS_地方債
                strSQL_i += "," & wｼﾖｳﾆｭｳ_BS_地方債
                strSQL_i += "," & wｼﾖｳﾆｭｳ_BS_政府関係機関債
                ' With no …31 column in this group, JB6033 is zero minus J6032 minus J6036,
                ' matching w改_JB6033.
                strSQL_i += "," & 0 - wｼﾖｳﾆｭｳ_BS_政府関係機関債 -
                    wｼﾖｳﾆｭｳ_BS_本年度末残高_B5
                strSQL_i += "," & wｼﾖｳﾆｭｳ_BS_本年度末残高_B5
                strSQL_i += "," & wｼﾖｳﾆｭｳ_BS_現金
                strSQL_i += "," & wｼﾖｳﾆｭｳ_BS_備品
                strSQL_i += "," & wｼﾖｳﾆｭｳ_BS_現金 - wｼﾖｳﾆｭｳ_BS_備品 -
                    wｼﾖｳﾆｭｳ_BS_本年度末残高_K1
                strSQL_i += "," & wｼﾖｳﾆｭｳ_BS_本年度末残高_K1
                strSQL_i += "," & wｼﾖｳﾆｭｳ_BS_国債_S5
                strSQL_i += "," & wｼﾖｳﾆｭｳ_BS_地方債_S5
                strSQL_i += "," & wｼﾖｳﾆｭｳ_BS_国債_S5 - wｼﾖｳﾆｭｳ_BS_地方債_S5 -
                    wｼﾖｳﾆｭｳ_BS_政府関係機関債_S5
                strSQL_i += "," & wｼﾖｳﾆｭｳ_BS_政府関係機関債_S5
                ' The 609x columns total the 601x, 603x, 606x and 608x groups position by
                ' position, and the 602x group is not included. JB6091 has only three terms
                ' because the 603x group has no first column.
                strSQL_i += "," & wｼﾖｳﾆｭｳ_BS_自動車共済掛金 + wｼﾖｳﾆｭｳ_BS_現金 +
                    wｼﾖｳﾆｭｳ_BS_国債_S5
                strSQL_i += "," & wｼﾖｳﾆｭｳ_BS_建物共済掛金 +
                    wｼﾖｳﾆｭｳ_BS_政府関係機関債 + wｼﾖｳﾆｭｳ_BS_備品 +
                    wｼﾖｳﾆｭｳ_BS_地方債_S5
                ' Reuses the w改 differences, so JB6093 equals JB6013 + JB6033 + JB6063 + JB6083 as
                ' inserted above.
                strSQL_i += "," & w改_JB6013 + w改_JB6033 + w改_JB6063 + w改_JB6083
                strSQL_i += "," & wｼﾖｳﾆｭｳ_BS_動産総合共済掛金 + wｼﾖｳﾆｭｳ_BS_本年度末残高_B5 +
                    wｼﾖｳﾆｭｳ_BS_本年度末残高_K1 + wｼﾖｳﾆｭｳ_BS_政府関係機関債_S5
                ' The 70xx columns follow the same pattern: differences within each group, then
                ' 709x totals over the 701x, 703x, 706x and 708x groups.
                strSQL_i += "," & wｼﾖｳﾆｭｳ_BS_金額計_S5
                strSQL_i += "," & wｼﾖｳﾆｭｳ_PL_科目1_今年度
                strSQL_i += "," & wｼﾖｳﾆｭｳ_BS_金額計_S5 - wｼﾖｳﾆｭｳ_PL_科目1_今年度 -
                    wｼﾖｳﾆｭｳ_PL_科目1_前年度
                strSQL_i += "," & wｼﾖｳﾆｭｳ_PL_科目1_前年度
                strSQL_i += "," & wｼﾖｳﾆｭｳ_PL_対前年度差_P1
                strSQL_i += "," & wｼﾖｳﾆｭｳ_PL_科目1_内訳_S1
                strSQL_i += "," & wｼﾖｳﾆｭｳ_PL_対前年度差_P1 - wｼﾖｳﾆｭｳ_PL_科目1_内訳_S1 -
                    wｼﾖｳﾆｭｳ_PL_科目2_今年度
                strSQL_i += "," & wｼﾖｳﾆｭｳ_PL_科目2_今年度
                strSQL_i += "," & wｼﾖｳﾆｭｳ_PL_科目2_前年度
                strSQL_i += "," & 0 - wｼﾖｳﾆｭｳ_PL_科目2_前年度 -
                    wｼﾖｳﾆｭｳ_PL_対前年度差_P2
                strSQL_i += "," & wｼﾖｳﾆｭｳ_PL_対前年度差_P2
                strSQL_i += "," & wｼﾖｳﾆｭｳ_PL_補助_科目2_内訳_S2
                strSQL_i += "," & wｼﾖｳﾆｭｳ_PL_科目3_今年度
                strSQL_i += "," & wｼﾖｳﾆｭｳ_PL_補助_科目2_内訳_S2 - wｼﾖｳﾆｭｳ_PL_科目3_今年度 -
                    wｼﾖｳﾆｭｳ_PL_科目3_前年度
                strSQL_i += "," & wｼﾖｳﾆｭｳ_PL_科目3_前年度
                strSQL_i += "," & wｼﾖｳﾆｭｳ_PL_対前年度差_P3
                strSQL_i += "," & wｼﾖｳﾆｭｳ_PL_科目3_内訳_S3
                strSQL_i += "," & wｼﾖｳﾆｭｳ_PL_対前年度差_P3 - wｼﾖｳﾆｭｳ_PL_科目3_内訳_S3 -
                    wｼﾖｳﾆｭｳ_PL_科目4_今年度
                strSQL_i += "," & wｼﾖｳﾆｭｳ_PL_科目4_今年度
                ' JB7091 has three terms because the 703x group has no first column, and the 702x
                ' group is left out just as in the 609x totals.
                strSQL_i += "," & wｼﾖｳﾆｭｳ_BS_金額計_S5 + wｼﾖｳﾆｭｳ_PL_補助_科目2_内訳_S2 +
                    wｼﾖｳﾆｭｳ_PL_対前年度差_P3
                strSQL_i += "," & wｼﾖｳﾆｭｳ_PL_科目1_今年度 + wｼﾖｳﾆｭｳ_PL_科目2_前年度 +
                    wｼﾖｳﾆｭｳ_PL_科目3_今年度 + wｼﾖｳﾆｭｳ_PL_科目3_内訳_S3
                strSQL_i += "," & w改_JB7013 + w改_JB7033 + w改_JB7063 + w改_JB7083
                strSQL_i += "," & wｼﾖｳﾆｭｳ_PL_科目1_前年度 + wｼﾖｳﾆｭｳ_PL_対前年度差_P2 +
                    wｼﾖｳﾆｭｳ_PL_科目3_前年度 + wｼﾖｳﾆｭｳ_PL_科目4_今年度

                strSQL_i += ");"

                ' The delete must run before the insert, because it matches every 888 row for the
                ' year and prefecture. Run afterwards, it would remove the new row too.
                db.ExecuteSql(strSQL_u)
                db.ExecuteSql(strSQL_i)
            Else
                db.ExecuteSql(strSQL_u)
            End If
            ret = True
        Catch ex As Exception
            ' The message is prefixed with the method name and the original exception is kept as
            ' the inner exception, so callers can see which summary step failed.
            Throw New Exception("JBC11集2A " & ex.Message, ex)
        Finally
            If dtr IsNot Nothing Then
                ' The reader is closed on every path, including when the delete or the insert
                ' throws.
                dtr.Dispose()
            End If
        End Try
        Return ret
    End Function

End Class
