' Recomputes the derived columns of JISY08K7 rows with HCD 300–887 and KBN = g区分, for the current
' year and prefecture, and for either the single insurer (gikbn1 = 0) or every insurer whose
' 保険者マスタ.SEL is 1 (gikbn1 = 1). For each row it adds the JISY08KF722 group totals under KBN g区分
' and g区分Z, reads the category-13 rate for the row's year, and derives counts and days per
' section. All results go back in one parameterised UPDATE keyed by PKSEQ. The totals it reads are
' the J15xx–J45xx columns that 附表合計更 writes into JISY08KF722, so they reflect the detail rows only
' after that update has run.
Imports System.Text

Partial Public Class ClsKousin

    ''' <summary>
    ''' J070211更 様式7-2(1-1)（JISY08K7、KBN = g区分）の計算項目を更新する。
    ''' 計算は J07021更（様式7-2(1)）と同じ。附表の合計は JISY08KF722 の KBN = g区分（附表）と KBN = g区分Z（附表続紙）の行の和。
    ''' 対象は HCD 300～887（基礎率は区分コード 13）。
    ''' </summary>
    ''' <returns>正常終了の場合True</returns>
    Public Function J070211更(ByVal gikbn1 As Integer, ByVal g区分 As String, ByVal g区分Z As String) As Boolean

        Dim odb As OdbcDbIf2 = DirectCast(db, OdbcDbIf2)
        Dim 値 As New List(Of Object)
        Dim sql As String

        ' gikbn1 が 0・1 以外のときは対象なし（J07021更 と同じく True を返す）
        If gikbn1 <> 0 And gikbn1 <> 1 Then
            Return True
        End If

        sql = "select tb1.PKSEQ, tb1.NENDO, tb1.TCD, tb1.HCD"
        ' These 45 source columns are the only form inputs; each one is read back below into a
        ' local named after the attachment-style J15xx/J16xx/J17xx code it stands for.
        For Each c As String In {"0011", "0012", "0015", "0016", "0017", "0031", "0032", "0035", "0036", "0037",
                                 "0051", "0052", "0055", "0056", "0057", "0071", "0072", "0075", "0076",
                                 "0091", "0092", "0095", "0096", "0111", "0112", "0115", "0116",
                                 "0131", "0132", "0135", "0136", "0141", "0142", "0145", "0146", "0147",
                                 "0161", "0162", "0165", "0166", "0171", "0172", "0175", "0176", "0177"}
            sql &= ",tb1.J" & c
        Next
        sql &= " from JISY08K7 as tb1 where tb1.NENDO = ? and tb1.TCD = ?"
        値.Add(gﾈﾝﾄﾞ)
        値.Add(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        If gikbn1 = 0 Then
            sql &= " and tb1.HCD = ?"
            値.Add(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)
        Else
            sql &= " and (select SEL from 保険者マスタ where TCD = tb1.TCD and HCD = tb1.HCD) = 1"
        End If
        sql &= " and tb1.HCD between 300 and 887 and tb1.KBN = ?"
        値.Add(g区分)

        Try
            Dim dt As DataTable = odb.ExecuteParam(sql, 値.ToArray)

            For Each r As DataRow In dt.Rows
                '附表（g区分）と附表続紙（g区分Z）の合計欄の和
                Dim f As New Dictionary(Of String, Decimal)
                ' The constant first column lets every generated sum start with a comma; it is
                ' then dropped by the StartsWith("J") filter.
                Dim fsql As New StringBuilder("select 0 as dummy")
                For n As Integer = 1 To 4
                    For Each k As String In {"01", "02", "03", "04", "05", "06", "08", "09"}
                        ' Groups 3 and 4 have no 06 column, so 30 sums are selected: 8 each for
                        ' groups 1–2 and 7 each for 3–4.
                        If n > 2 And k = "06" Then Continue For
                        fsql.Append(",coalesce(sum(J" & n & "5" & k & "), 0) as J" & n & "5" & k)
                    Next
                Next
                fsql.Append(" from JISY08KF722 where NENDO = ? and TCD = ? and HCD = ? and KBN in (?, ?)")
                ' An aggregate without GROUP BY always yields exactly one row, and coalesce turns
                ' "no attachment rows" into 0, so Rows(0) is always present.
                Dim ft As DataTable = odb.ExecuteParam(fsql.ToString, r("NENDO"), r("TCD"), r("HCD"), g区分, g区分Z)
                For Each col As DataColumn In ft.Columns
                    If col.ColumnName.ToUpper.StartsWith("J") Then
                        ' Keys are upper-cased so lookups like f("J1508") still match if the
                        ' driver returns lower-case column names.
                        f(col.ColumnName.ToUpper) = CDec(ft.Rows(0)(col))
                    End If
                Next

                '処理年度
                Dim 処理年度 As Date = r("NENDO")
                '率（HCD 300～887 は区分コード 13）
                Dim 率 As Decimal = 0
                ' The rate is looked up again for every row; when no 基礎率 row exists or its value
                ' is NULL, 率 stays 0 and the rate-based terms below add nothing.
                Dim rt As DataTable = odb.ExecuteParam("select 率 from 基礎率 where 年度 = ? and 区分コード = 13", 処理年度)
                If rt.Rows.Count > 0 AndAlso Not IsDBNull(rt.Rows(0)(0)) Then
                    率 = CDec(rt.Rows(0)(0))
                End If

                Dim J1501 As Decimal = r("J0011")
                Dim J1502 As Decimal = r("J0012")
                Dim J1504 As Decimal = r("J0015")
                Dim J1505 As Decimal = r("J0016")
                Dim J1506 As Decimal = r("J0017")
                Dim J1511 As Decimal = r("J0031")
                Dim J1512 As Decimal = r("J0032")
                Dim J1514 As Decimal = r("J0035")
                Dim J1515 As Decimal = r("J0036")
                Dim J1516 As Decimal = r("J0037")
                Dim J1551 As Decimal = r("J0051")
                Dim J1552 As Decimal = r("J0052")
                Dim J1554 As Decimal = r("J0055")
                Dim J1555 As Decimal = r("J0056")
                Dim J1556 As Decimal = r("J0057")
                Dim J1571 As Decimal = r("J0071")
                Dim J1572 As Decimal = r("J0072")
                Dim J1574 As Decimal = r("J0075")
                Dim J1575 As Decimal = r("J0076")
                Dim J1591 As Decimal = r("J0091")
                Dim J1592 As Decimal = r("J0092")
                Dim J1594 As Decimal = r("J0095")
                Dim J1595 As Decimal = r("J0096")
                Dim J1711 As Decimal = r("J0111")
                ' The zero check avoids a division by zero. Otherwise, e.g. 日数総計 = 10 and 件数総計 = 3
                ' gives 3.33333333 at 8 decimals.
                Dim J1712 As Decimal = r("J0112")
                Dim J1714 As Decimal = r("J0115")
                Dim J1715 As Decimal = r("J0116")
                Dim J1531 As Decimal = r("J0131")
                Dim J1532 As Decimal = r("J0132")
                Dim J1534 As Decimal = r("J0135")
                Dim J1535 As Decimal = r("J0136")
                Dim J1541 As Decimal = r("J0141")
                Dim J1542 As Decimal = r("J0142")
                Dim J1544 As Decimal = r("J0145")
                Dim J1545 As Decimal = r("J0146")
                Dim J1546 As Decimal = r("J0147")
                Dim J1611 As Decimal = r("J0161")
                Dim J1612 As Decimal = r("J0162")
                Dim J1614 As Decimal = r("J0165")
                Dim J1615 As Decimal = r("J0166")
                Dim J1621 As Decimal = r("J0171")
                Dim J1622 As Decimal = r("J0172")
                Dim J1624 As Decimal = r("J0175")
                Dim J1625 As Decimal = r("J0176")
                Dim J1626 As Decimal = r("J0177")

                ' Each "件数" is the total minus its excluded part. With J1511 = 27 and J1514 = 4,
                ' 件数4 = 23, and 給付対象者数4 = round(18.4) = 18 plus J1516.
                Dim 被保険者数件数2 As Decimal = J1501 - J1504
                Dim 給付対象者数2 As Decimal = J1502 + J1506
                Dim 被保険者数件数4 As Decimal = J1511 - J1514
                Dim 給付対象者数4 As Decimal = cm.Round(被保険者数件数4 * 8 / 10, 0, ClsCommon.Roundkbn.四捨五入) + J1516
                Dim 被保険者数件数6 As Decimal = J1551 - J1554
                Dim 給付対象者数6 As Decimal = cm.Round(被保険者数件数6 * 8 / 10, 0, ClsCommon.Roundkbn.四捨五入) + J1556
                Dim 件数計1 As Decimal = 被保険者数件数2 + f("J1508") + 被保険者数件数4 + f("J2508") + 被保険者数件数6
                Dim 日数計1 As Decimal = 給付対象者数2 + f("J1509") + 給付対象者数4 + f("J2509") + 給付対象者数6
                Dim 被保険者数件数7 As Decimal = J1571 - J1574
                Dim 被保険者数件数10 As Decimal = J1591 - J1594
                Dim 被保険者数件数12 As Decimal = J1711 - J1714
                Dim 件数計2 As Decimal = 被保険者数件数7 + f("J3508") + 被保険者数件数10 + f("J4508") + 被保険者数件数12
                Dim 日数計2 As Decimal = J1572 + f("J3509") + J1592 + f("J4509") + J1712
                Dim 被保険者数件数13 As Decimal = J1531 - J1534
                Dim 給付対象者数13 As Decimal = cm.Round(被保険者数件数13 * 8 / 10, 0, ClsCommon.Roundkbn.四捨五入) + cm.Round(被保険者数件数13 * 率, 0, ClsCommon.Roundkbn.四捨五入)
                Dim 被保険者数件数14 As Decimal = J1541 - J1544
                Dim 給付対象者数14 As Decimal = J1542 + J1546
                Dim 件数計3 As Decimal = 被保険者数件数13 + 被保険者数件数14
                Dim 日数計3 As Decimal = 給付対象者数13 + 給付対象者数14
                Dim 被保険者数件数16 As Decimal = J1611 - J1614
                Dim 給付対象者数16 As Decimal = cm.Round(被保険者数件数16 * (0.8D + 率), 0, ClsCommon.Roundkbn.四捨五入)
                Dim 被保険者数件数17 As Decimal = J1621 - J1624
                Dim 給付対象者数17 As Decimal = J1622 + J1626
                Dim 件数計4 As Decimal = 被保険者数件数16 + 被保険者数件数17
                Dim 日数計4 As Decimal = 給付対象者数16 + 給付対象者数17
                Dim 件数総計 As Decimal = 件数計1 + 件数計2 + 件数計3 + 件数計4
                Dim 日数総計 As Decimal = 日数計1 + 日数計2 + 日数計3 + 日数計4

                Dim 列 As New List(Of String)
                Dim 更新値 As New List(Of Object)
                ' 設定 keeps 列 and 更新値 in step, so the n-th "col = ?" always binds the n-th value.
                ' PKSEQ is appended last to fill the WHERE placeholder.
                Dim 設定 = Sub(c As String, v As Object)
                               列.Add(c & " = ?")
                               更新値.Add(v)
                           End Sub
                設定("J0001", 率)
                設定("J0013", J1501 - J1502 - J1504 - J1505)
                設定("J0018", J1501 - J1504)
                設定("J0019", J1502 + J1506)
                ' J0021～J0029・J0041～J0049・J0081～J0089・J0101～J0109 は附表の合計欄（1～4組）
                Dim 転記() As String = {"01", "02", "03", "05", "06", "07", "08", "09"}
                ' 転記 names the target column digit and 附表 the source column at the same index. For
                ' n = 1, index 3 maps f("J1504") to J0025 and index 5 maps f("J1506") to J0027.
                ' For n > 2 the "06" source is skipped, so J0087 and J0107 are not written.
                Dim 附表() As String = {"01", "02", "03", "04", "05", "06", "08", "09"}
                Dim 行() As String = {"002", "004", "008", "010"}
                For n As Integer = 1 To 4
                    For i As Integer = 0 To 転記.Length - 1
                        If n > 2 And 附表(i) = "06" Then Continue For
                        設定("J" & 行(n - 1) & 転記(i).Substring(1, 1), f("J" & n & "5" & 附表(i)))
                    Next
                Next
                設定("J0033", J1511 - J1512 - J1514 - J1515)
                設定("J0038", J1511 - J1514)
                設定("J0039", 給付対象者数4)
                設定("J0053", J1551 - J1552 - J1554 - J1555)
                設定("J0058", J1551 - J1554)
                設定("J0059", 給付対象者数6)
                設定("J0061", 件数計1)
                設定("J0062", 日数計1)
                ' J07021更 では HCD 1～299 のみ計算し、それ以外は 0（ここは 300～887 のみ）
                設定("J0063", 0)
                設定("J0073", J1571 - J1572 - J1574 - J1575)
                設定("J0078", J1571 - J1574)
                設定("J0079", J1572)
                設定("J0093", J1591 - J1592 - J1594 - J1595)
                設定("J0098", J1591 - J1594)
                設定("J0099", J1592)
                設定("J0113", J1711 - J1712 - J1714 - J1715)
                設定("J0118", J1711 - J1714)
                設定("J0119", J1712)
                設定("J0121", 件数計2)
                設定("J0122", 日数計2)
                設定("J0123", 0)
                設定("J0133", J1531 - J1532 - J1534 - J1535)
                設定("J0138", J1531 - J1534)
                設定("J0139", 給付対象者数13)
                設定("J0143", J1541 - J1542 - J1544 - J1545)
                設定("J0148", J1541 - J1544)
                設定("J0149", J1542 + J1546)
                設定("J0151", 件数計3)
                設定("J0152", 日数計3)
                設定("J0163", J1611 - J1612 - J1614 - J1615)
                設定("J0168", J1611 - J1614)
                設定("J0169", 給付対象者数16)
                設定("J0173", J1621 - J1622 - J1624 - J1625)
                設定("J0178", J1621 - J1624)
                設定("J0179", J1622 + J1626)
                設定("J0181", 件数計4)
                設定("J0182", 日数計4)
                設定("J0191", 件数総計)
                設定("J0192", 日数総計)
                設定("J0193", If(件数総計 = 0, 0D, cm.Round(日数総計 / 件数総計, 8, 0)))
                更新値.Add(r("PKSEQ"))

                'SQL実行 更新
                odb.ExecuteParam("UPDATE JISY08K7 SET " & String.Join(",", 列) & " where PKSEQ = ?", 更新値.ToArray)
            Next

        Catch ex As Exception
            ' Any failure, including a NULL in a selected J column failing the Decimal conversion,
            ' ends the whole loop. Rows already updated keep their new values.
            Throw New Exception("J070211更(" & g区分 & ") " & ex.Message, ex)
        End Try

        Return True

    End Function

End Class
