' Backs an entry page whose amounts are checked, written to table JISY061, and then either
' recalculated or discarded when the user leaves. Gamen_Check narrows and regroups twenty of the
' amount boxes, and it stops the register step if any box is not numeric. Sql_Update_Set_01 turns
' the boxes into one UPDATE guarded by the token pair in gupdchk. The register handler runs its
' database steps inside one ODBC transaction and, on success, clears the back button's
' OnClientClick; the back handler reads that value to choose between recalculating and deleting.
' JMsgBox and Window_Open only register browser script, so their effects appear once the page is
' rendered.
Imports System.Web.UI


Partial Public Class J0501画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' 値がセットされているか、チェックを行います。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Gamen_Check() As Boolean

        ' Starts as False so the Exit Function in the final error branch returns failure; only a
        ' pass in which every box parses reaches the True assignment.
        Gamen_Check = False
        Dim errF As Boolean     ' 入力無し/エラーフラグ
        ' Typed as TextBox so the first bad box can be given focus directly once all boxes have
        ' been checked.
        Dim errA As System.Web.UI.WebControls.TextBox

        errF = False
        ' errA is read only when errF is True, and errF turns True in the same step that sets
        ' errA, so Focus is never called on Nothing.
        errA = Nothing

        '宿泊料 外国　臨時職員_01_一般旅費4-1-1
        J0071.Text = StrConv(J0071.Text, VbStrConv.Narrow)
        ' The narrowing above turns full-width digits and commas into half-width ones, so input
        ' typed in full-width still passes Decimal.TryParse.
        If Decimal.TryParse(J0071.Text, Nothing) = False Then
            ' An empty or non-numeric box is overwritten with 0 rather than left as typed, and
            ' checking goes on, so every bad box is reset in this one pass.
            J0071.Text = 0
            ' Only the first failure sets errA; later failures still get their box reset to 0 but
            ' do not move the focus target.
            If errF = False Then
                errF = True
                errA = J0071
            End If
        Else
            ' Rewrites the value as comma-grouped whole-number text: 1234567 becomes 1,234,567,
            ' and 0 stays 0 because of the final 0 placeholder. Any fraction is rounded off in the
            ' shown text. The grouped text parses again on the next check, because
            ' Decimal.TryParse accepts thousands separators.
            J0071.Text = String.Format("{0:###,###,###,##0}", CDec(J0071.Text))
        End If

        '宿泊料 外国　臨時職員_02_一般旅費4-1-1
        J0076.Text = StrConv(J0076.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0076.Text, Nothing) = False Then
            J0076.Text = 0
            If errF = False Then
                errF = True
                errA = J0076
            End If
        Else
            J0076.Text = String.Format("{0:###,###,###,##0}", CDec(J0076.Text))
        End If

        '定型／区域内 外国　常勤職員_01_経理応援職員等派遣旅費3-5_（3-7）
        J0081.Text = StrConv(J0081.Text, VbStrConv.Narrow)
        ' The 定型／区域内 boxes follow the same narrow, parse and reset-or-regroup steps, and they
        ' share errF and errA with the boxes above.
        If Decimal.TryParse(J0081.Text, Nothing) = False Then
            J0081.Text = 0
            If errF = False Then
                errF = True
                errA = J0081
            End If
        Else
            J0081.Text = String.Format("{0:###,###,###,##0}", CDec(J0081.Text))
        End If

        '定型／区域内 外国　臨時職員_02_経理応援職員等派遣旅費3-5_（3-7）
        J0086.Text = StrConv(J0086.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0086.Text, Nothing) = False Then
            J0086.Text = 0
            If errF = False Then
                errF = True
                errA = J0086
            End If
        Else
            J0086.Text = String.Format("{0:###,###,###,##0}", CDec(J0086.Text))
        End If

        '定型／区域内 外国　常勤職員_01_指導教育活動旅費3-6_（3-8）
        J0091.Text = StrConv(J0091.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0091.Text, Nothing) = False Then
            J0091.Text = 0
            If errF = False Then
                errF = True
                errA = J0091
            End If
        Else
            J0091.Text = String.Format("{0:###,###,###,##0}", CDec(J0091.Text))
        End If

        '定型／区域内 外国　臨時職員_02_指導教育活動旅費3-6_（3-8）
        J0096.Text = StrConv(J0096.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0096.Text, Nothing) = False Then
            J0096.Text = 0
            If errF = False Then
                errF = True
                errA = J0096
            End If
        Else
            J0096.Text = String.Format("{0:###,###,###,##0}", CDec(J0096.Text))
        End If

        '定型／区域内 外国　常勤職員_01_合同職員研修旅費3-7_（3-9）
        J0101.Text = StrConv(J0101.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0101.Text, Nothing) = False Then
            J0101.Text = 0
            If errF = False Then
                errF = True
                errA = J0101
            End If
        Else
            J0101.Text = String.Format("{0:###,###,###,##0}", CDec(J0101.Text))
        End If

        '定型／区域内 外国　臨時職員_02_合同職員研修旅費3-7_（3-9）
        J0106.Text = StrConv(J0106.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0106.Text, Nothing) = False Then
            J0106.Text = 0
            If errF = False Then
                errF = True
                errA = J0106
            End If
        Else
            J0106.Text = String.Format("{0:###,###,###,##0}", CDec(J0106.Text))
        End If


        ' 事務用 ----------------------------------------------------------------------


        '宿泊料 内国　常勤職員_02_一般旅費4-1-1
        J0171.Text = StrConv(J0171.Text, VbStrConv.Narrow)
        ' The group after the separator uses the same steps and the same errF and errA, so an
        ' error here gets the focus only if every box above passed.
        If Decimal.TryParse(J0171.Text, Nothing) = False Then
            J0171.Text = 0
            If errF = False Then
                errF = True
                errA = J0171
            End If
        Else
            J0171.Text = String.Format("{0:###,###,###,##0}", CDec(J0171.Text))
        End If

        '宿泊料 内国　臨時職員_11_一般旅費4-1-1
        J0174.Text = StrConv(J0174.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0174.Text, Nothing) = False Then
            J0174.Text = 0
            If errF = False Then
                errF = True
                errA = J0174
            End If
        Else
            J0174.Text = String.Format("{0:###,###,###,##0}", CDec(J0174.Text))
        End If

        '宿泊料 内国　臨時職員_12_一般旅費4-1-1
        J0175.Text = StrConv(J0175.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0175.Text, Nothing) = False Then
            J0175.Text = 0
            If errF = False Then
                errF = True
                errA = J0175
            End If
        Else
            J0175.Text = String.Format("{0:###,###,###,##0}", CDec(J0175.Text))
        End If

        '定型／区域内 内国　常勤職員_02_経理応援職員等派遣旅費3-5_（3-7）
        J0181.Text = StrConv(J0181.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0181.Text, Nothing) = False Then
            J0181.Text = 0
            If errF = False Then
                errF = True
                errA = J0181
            End If
        Else
            J0181.Text = String.Format("{0:###,###,###,##0}", CDec(J0181.Text))
        End If

        '定型／区域内 内国　臨時職員_11_経理応援職員等派遣旅費3-5_（3-7）
        J0184.Text = StrConv(J0184.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0184.Text, Nothing) = False Then
            J0184.Text = 0
            If errF = False Then
                errF = True
                errA = J0184
            End If
        Else
            J0184.Text = String.Format("{0:###,###,###,##0}", CDec(J0184.Text))
        End If

        '定型／区域内 内国　臨時職員_12_経理応援職員等派遣旅費3-5_（3-7）
        J0185.Text = StrConv(J0185.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0185.Text, Nothing) = False Then
            J0185.Text = 0
            If errF = False Then
                errF = True
                errA = J0185
            End If
        Else
            J0185.Text = String.Format("{0:###,###,###,##0}", CDec(J0185.Text))
        End If

        '定型／区域内 内国　常勤職員_02_指導教育活動旅費3-6_（3-8）
        J0191.Text = StrConv(J0191.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0191.Text, Nothing) = False Then
            J0191.Text = 0
            If errF = False Then
                errF = True
                errA = J0191
            End If
        Else
            J0191.Text = String.Format("{0:###,###,###,##0}", CDec(J0191.Text))
        End If

        '定型／区域内 内国　臨時職員_11_指導教育活動旅費3-6_（3-8）
        J0194.Text = StrConv(J0194.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0194.Text, Nothing) = False Then
            J0194.Text = 0
            If errF = False Then
                errF = True
                errA = J0194
            End If
        Else
            J0194.Text = String.Format("{0:###,###,###,##0}", CDec(J0194.Text))
        End If

        '定型／区域内 内国　臨時職員_12_指導教育活動旅費3-6_（3-8）
        J0195.Text = StrConv(J0195.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0195.Text, Nothing) = False Then
            J0195.Text = 0
            If errF = False Then
                errF = True
                errA = J0195
            End If
        Else
            J0195.Text = String.Format("{0:###,###,###,##0}", CDec(J0195.Text))
        End If

        '定型／区域内 内国　常勤職員_02_合同職員研修旅費3-7_（3-9）
        J0201.Text = StrConv(J0201.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0201.Text, Nothing) = False Then
            J0201.Text = 0
            If errF = False Then
                errF = True
                errA = J0201
            End If
        Else
            J0201.Text = String.Format("{0:###,###,###,##0}", CDec(J0201.Text))
        End If

        '定型／区域内 内国　臨時職員_11_合同職員研修旅費3-7_（3-9）
        J0204.Text = StrConv(J0204.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0204.Text, Nothing) = False Then
            J0204.Text = 0
            If errF = False Then
                errF = True
                errA = J0204
            End If
        Else
            J0204.Text = String.Format("{0:###,###,###,##0}", CDec(J0204.Text))
        End If

        '定型／区域内 内国　臨時職員_12_合同職員研修旅費3-7_（3-9）
        J0205.Text = StrConv(J0205.Text, VbStrConv.Narrow)
        If Decimal.TryParse(J0205.Text, Nothing) = False Then
            J0205.Text = 0
            If errF = False Then
                errF = True
                errA = J0205
            End If
        Else
            J0205.Text = String.Format("{0:###,###,###,##0}", CDec(J0205.Text))
        End If


        ' Reports once for all failures, after every box has been normalised, so the user sees all
        ' zeroed boxes at once with the caret in the first one.
        If errF = True Then
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            errA.Focus()
            Exit Function
        End If

        ' Reached only when no box failed to parse.
        Gamen_Check = True

    End Function

    ''' <summary>
    ''' DB更新
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Sql_Update_Set_01() As String

        ' The statement is built by plain concatenation. The first column has no leading comma and
        ' every later column starts with one, so an added column must follow that pattern or the
        ' SET list breaks.
        Sql_Update_Set_01 = "UPDATE JISY061 SET "

        '旅費 旅費 報償費
        Sql_Update_Set_01 = Sql_Update_Set_01 & " J0011 =  " & Decimal.Parse(J0011.Text).ToString
        ' Decimal.Parse accepts the grouped text that Gamen_Check writes back, so a box showing
        ' 1,200 puts 1200 into the SQL. Text that does not parse throws FormatException here, and
        ' no statement is returned.
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0012 =  " & Decimal.Parse(J0012.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0013 =  " & Decimal.Parse(J0013.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0016 =  " & Decimal.Parse(J0016.Text).ToString

        '在外研究員に対する経費 上記研究を実施するために
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0021 =  " & Decimal.Parse(J0021.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0022 =  " & Decimal.Parse(J0022.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0023 =  " & Decimal.Parse(J0023.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0026 =  " & Decimal.Parse(J0026.Text).ToString

        '研究のため必要により海外又は本邦の大学に在籍している研究者を海外又は国内
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0032 =  " & Decimal.Parse(J0032.Text).ToString

        '科学研究等のために必要な設備の購入費 研究用設備の購入
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0042 =  " & Decimal.Parse(J0042.Text).ToString

        '経理事務に必要な臨時職員の雇上げ費
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0051 =  " & Decimal.Parse(J0051.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0052 =  " & Decimal.Parse(J0052.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0053 =  " & Decimal.Parse(J0053.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0056 =  " & Decimal.Parse(J0056.Text).ToString

        '庁費 企画競争及び一般競争に伴い必要となる資料の購入費
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0061 =  " & Decimal.Parse(J0061.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0062 =  " & Decimal.Parse(J0062.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0063 =  " & Decimal.Parse(J0063.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0066 =  " & Decimal.Parse(J0066.Text).ToString

        'f.独立行政法人等の職員等が旅行する場合の基準宿泊費に関する基準
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0071 =  " & Decimal.Parse(J0071.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0072 =  " & Decimal.Parse(J0072.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0073 =  " & Decimal.Parse(J0073.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0076 =  " & Decimal.Parse(J0076.Text).ToString

        '区域内旅費 区域内旅費1_（委託費）_旅費
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0081 =  " & Decimal.Parse(J0081.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0082 =  " & Decimal.Parse(J0082.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0083 =  " & Decimal.Parse(J0083.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0086 =  " & Decimal.Parse(J0086.Text).ToString

        '区域内旅費 区域内旅費2（委託費）_旅費
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0091 =  " & Decimal.Parse(J0091.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0092 =  " & Decimal.Parse(J0092.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0093 =  " & Decimal.Parse(J0093.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0096 =  " & Decimal.Parse(J0096.Text).ToString

        '区域内旅費 区域内旅費3（委託費）_旅費
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0101 =  " & Decimal.Parse(J0101.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0102 =  " & Decimal.Parse(J0102.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0103 =  " & Decimal.Parse(J0103.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0106 =  " & Decimal.Parse(J0106.Text).ToString

        '資料の作成費及び印刷製本費
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0111 =  " & Decimal.Parse(J0111.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0112 =  " & Decimal.Parse(J0112.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0113 =  " & Decimal.Parse(J0113.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0114 =  " & Decimal.Parse(J0114.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0115 =  " & Decimal.Parse(J0115.Text).ToString

        '学術文献・資料の購入費
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0121 =  " & Decimal.Parse(J0121.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0122 =  " & Decimal.Parse(J0122.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0123 =  " & Decimal.Parse(J0123.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0124 =  " & Decimal.Parse(J0124.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0125 =  " & Decimal.Parse(J0125.Text).ToString


        'g.印刷消耗品保守料・航空運賃等の印刷製本費
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0132 =  " & Decimal.Parse(J0132.Text).ToString

        'h.海外の調査機関に対する調査研究委託費
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0142 =  " & Decimal.Parse(J0142.Text).ToString

        'ｲ）派遣に係る経費 外国人 招へい人数
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0151 =  " & Decimal.Parse(J0151.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0152 =  " & Decimal.Parse(J0152.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0153 =  " & Decimal.Parse(J0153.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0154 =  " & Decimal.Parse(J0154.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0155 =  " & Decimal.Parse(J0155.Text).ToString

        'イ）派遣に係る経費 邦人 招へい人数
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0161 =  " & Decimal.Parse(J0161.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0162 =  " & Decimal.Parse(J0162.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0163 =  " & Decimal.Parse(J0163.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0164 =  " & Decimal.Parse(J0164.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0165 =  " & Decimal.Parse(J0165.Text).ToString

        '旅費 旅費 報償費
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0171 =  " & Decimal.Parse(J0171.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0172 =  " & Decimal.Parse(J0172.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0173 =  " & Decimal.Parse(J0173.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0174 =  " & Decimal.Parse(J0174.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0175 =  " & Decimal.Parse(J0175.Text).ToString

        '在外研究員に対する経費 上記研究を実施するために
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0181 =  " & Decimal.Parse(J0181.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0182 =  " & Decimal.Parse(J0182.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0183 =  " & Decimal.Parse(J0183.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0184 =  " & Decimal.Parse(J0184.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0185 =  " & Decimal.Parse(J0185.Text).ToString

        '研究のため必要により海外又は本邦の大学に在籍している研究者を海外又は国内
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0191 =  " & Decimal.Parse(J0191.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0192 =  " & Decimal.Parse(J0192.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0193 =  " & Decimal.Parse(J0193.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0194 =  " & Decimal.Parse(J0194.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0195 =  " & Decimal.Parse(J0195.Text).ToString

        '科学研究等のために必要な設備の購入費
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0201 =  " & Decimal.Parse(J0201.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0202 =  " & Decimal.Parse(J0202.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0203 =  " & Decimal.Parse(J0203.Text).ToString
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0204 =  " & Decimal.Parse(J0204.Text).ToString

        '経理事務に必要な臨時職員の雇上げ費
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",J0205 =  " & Decimal.Parse(J0205.Text).ToString

        '更新時用
        Sql_Update_Set_01 = Sql_Update_Set_01 & ",UPDCHK = '" & gupdchk(0) & "'"

        '条件
        Sql_Update_Set_01 = Sql_Update_Set_01 & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                             & " and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                             & "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                             & " and  HCD between 300 and 887 " _
                             & " and  DIV = 00"

        ' The SET clause writes the new token gupdchk(0), but the WHERE clause matches only a row
        ' whose stored UPDCHK equals gupdchk(1), so a changed stored token makes the UPDATE touch
        ' no row. HCD is also pinned to 300 through 887, so a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ outside that range
        ' matches nothing; Jan.JS画 in the back handler receives the same bounds.
        Sql_Update_Set_01 = Sql_Update_Set_01 & " AND UPDCHK = '" & gupdchk(1) & "';"

    End Function

    ''' <summary>
    ''' チェックボタンクリック時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub ﾁｪｯｸボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ﾁｪｯｸボタン.Click
        ' データチェック
        Data_Check()
    End Sub

    ''' <summary>
    ''' 登録ボタンクリック時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 登録ボタン.Click
        ' One connection object serves the whole registration, and it is disconnected in Finally
        ' on both the success and the failure path.
        Dim odbc As New OdbcDbIf    'Odbc制御
        ' Holds the three gupdchk slots as they were before any database work, for the Catch block
        ' to restore.
        Dim msv() As String = {String.Empty, String.Empty, String.Empty}
        ' The running method's name, used as the alert title and as a field in the error log line.
        Dim ps As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        'チェック
        If Gamen_Check() = False Then Exit Sub

        '旧チェック値保持
        msv(0) = gupdchk(0)
        msv(1) = gupdchk(1)
        msv(2) = gupdchk(2)

        ' Data_Update, the ClsKousin step and Data_Set run in this order after BeginTransaction. A
        ' throw from any of them skips the commit and lands in Catch, which rolls back.
        Try
            ' A connection is opened for each click and closed in Finally, so nothing stays open
            ' between postbacks.
            odbc.Connect("kokuho", "kokuho", "kokuho", -1)
            odbc.BeginTransaction()

            ' 更新
            Data_Update(odbc)

            '前の年度を更新
            ' ClsKousin receives the same connection, so its update belongs to the open
            ' transaction.
            Dim ck As ClsKousin = New ClsKousin(odbc)

            ' The three key values are copied onto the helper before J0501更 runs, so it works on
            ' the same gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ as this page.
            ck.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            ck.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ck.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ck.J0501更(0)

            ' データセット
            Data_Set(odbc)

            'コミットする。
            odbc.CommitTransaction()
            戻るボタン.OnClientClick = ""

            '完了メッセージ
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()
        Catch ex As Exception
            ' ロールバック
            gupdchk(0) = String.Empty
            ' gupdchk(0) is cleared while slots 1 and 2 go back to their saved values. The array
            ' is then stored in Session("UpdChk") so the next request sees the reset tokens.
            gupdchk(1) = msv(1)
            gupdchk(2) = msv(2)
            Session("UpdChk") = gupdchk
            ' The rollback comes after the session write, so the tokens are already reset in the
            ' session even if RollbackTransaction itself throws.
            odbc.RollbackTransaction()

            '' エラーログ書込み
            Dim UserHostAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            ' Browser name and version are joined with no separator into one log field.
            Dim UserAgent As String = Request.Browser.Browser + Request.Browser.Version
            ' The fields reach the log format in this order: client address, browser, user id,
            ' page name, method name, exception source, exception message.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, UserHostAddress, UserAgent, guserid, "J0501画", ps, ex.Source, ex.Message))

            ' JMsgBox strips line breaks and quotes from the exception text before it is placed in
            ' the alert.
            JMsgBox(ps, ex.Message)
        Finally
            ' ODBC切断
            odbc.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' 仕様ボタンクリック時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 仕様ボタン.Click
        ' The path uses the four-digit year of gﾈﾝﾄﾞ, so a file named J050100_ followed by that
        ' year and .pdf must exist under PDF for each year served. Later clicks reuse the window
        ' named 計算式表示.
        Window_Open("PDF/J050100_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
    End Sub

    ''' <summary>
    ''' 戻るボタンクリック時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 戻るボタン.Click
        Dim Odbc As OdbcDbIf        'ODBCクラス
        Dim SQLstr As String
        ' When pm.gLock is 1, the user leaves at once; single-argument Response.Redirect ends the
        ' response, so neither the recalculation nor the delete below runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        '計算処理
        If 戻るボタン.OnClientClick = "" Then
            ' A successful registration in 登録ボタン_Click empties OnClientClick, so only registered
            ' data is recalculated. While the button still holds a value, control takes the delete
            ' branch instead.
            Dim Jan As New ClsJan
            ' Passes the bounds 300 and 887, the same HCD range that the UPDATE in
            ' Sql_Update_Set_01 is limited to.
            Jan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)
            '---------------------------------------------------------------------
            'ログファイル出力
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式５－１", "")

        Else
            ' The connection object and the statement are prepared up front, but the connection is
            ' opened only when the delete is actually to run.
            Odbc = New OdbcDbIf ' Odbc制御
            ' Targets the same key as the UPDATE (gﾈﾝﾄﾞ, TCD, HCD and DIV 0), but without the 300
            ' to 887 range on HCD.
            SQLstr = "Delete From JISY061 Where NENDO ='" & gﾈﾝﾄﾞ & "' And DIV = 0 " _
                   & " And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ _
                   & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"   ' 計算書 でもデータ作成
            ' The delete runs only when cm.Refer2 returns 0 for this gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
            ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. Any other result keeps the JISY061 row, and only the cancel log line
            ' is written.
            If cm.Refer2("実績有無表", "FLG08", "NENDO ='" & gﾈﾝﾄﾞ _
                         & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ _
                         & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                Odbc.Connect("kokuho", "kokuho", "kokuho", -1)
                ' Finally disconnects and disposes the connection even if ExecuteSql5 throws. The
                ' exception is not caught here, so it leaves the handler before the log line and
                ' the redirect.
                Try
                    Odbc.ExecuteSql5(SQLstr, -1)
                Finally
                    Odbc.Disconnect()
                    Odbc.Dispose()
                End Try
            End If
            '---------------------------------------------------------------------
            'ログファイル出力
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式５－１（キャンセル）", "")
        End If

        ' Both branches reach this point: the page returns to gmenu when one is set, and otherwise
        ' to JMENU1.aspx.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    ''' <summary>
    ''' 別ウィンドウ表示処理
    ''' </summary>
    ''' <param name="pName">表示ファイル</param>
    ''' <param name="pTitle">タイトル</param>
    ''' <remarks></remarks>
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        ' 印刷画面を別画面で開く
        Dim Rnd As New Random
        ' Next(99999) yields 0 to 99998, written as five digits, so 42 gives Key00042. A type and
        ' key pair is registered only once, so a fresh key lets several windows open from one
        ' request.
        Dim key As Integer = Rnd.Next(99999)
        ' pName and pTitle go unchanged into single-quoted JavaScript, so callers must pass values
        ' without single quotes.
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" + key.ToString("00000"),
               "<script type='text/javascript'>window.open('" + pName + "','" + pTitle + "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    ''' <summary>
    ''' メッセージボックス表示処理
    ''' </summary>
    ''' <param name="pMsg1">タイトル</param>
    ''' <param name="pMsg2">表示内容</param>
    ''' <remarks></remarks>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        ' メッセージボックス表示
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' Only pMsg2 loses CR, LF and both kinds of quote, so it can sit inside the single-quoted
        ' alert literal; pMsg1 goes in as is. The VB text \n reaches the browser as a JavaScript
        ' escape, which puts the title and the body on separate lines. Because the key Mess1 is
        ' fixed, only the first JMsgBox call in a request is registered.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" + pMsg1 + "\n" + pMsg2 + "'); </script>")
    End Sub
End Class
