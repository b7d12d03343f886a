' Code-behind for a Web Forms page that edits one JISY01 row, keyed by gﾈﾝﾄﾞ, TCD and HCD. The
' register button first runs Gamen_Check, which normalises and checks the input boxes. If that
' passes, Data_Update, ClsKousin.J01更2 and Data_Set run inside one ODBC transaction. A successful
' commit empties 戻るボタン.OnClientClick, and the back button reads that empty value to choose between
' post-registration processing and deleting the row. Sql_Update_Set_01 builds the UPDATE text and
' uses the gupdchk pair as an optimistic-concurrency key. Messages and popups reach the browser as
' registered client scripts.
Option Explicit On
Option Strict On
Imports System.Reflection

Partial Public Class J01画2
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' 画面入力項目チェック
    ''' </summary>
    ''' <returns>True=OK False=NG</returns>
    Private Function Gamen_Check() As Boolean

        ' The return value starts as False, so an exit before the final branch reports the input
        ' as invalid.
        Gamen_Check = False
        ' wErr and wFocus change together, so wFocus is never Nothing when wErr is True. Only the
        ' first failing box is kept, which puts the cursor on the earliest bad field in check
        ' order.
        Dim wErr As Boolean = False
        Dim wFocus As System.Web.UI.WebControls.TextBox = Nothing

        ' Full-width digits and commas are narrowed to half-width first, so Decimal.TryParse accepts
        ' input typed in full-width mode.
        J0021.Text = StrConv(J0021.Text, VbStrConv.Narrow, 0)
        ' Decimal.TryParse is used only as a test, and its parsed value is discarded. CDec parses
        ' the text again in the Else branch. Its default number style accepts grouping commas, so
        ' a value already shown as "1,234" passes again on a later postback. The free-text boxes
        ' J0023 and J0132 get no numeric check and are only passed through cm.StrCut with their
        ' MaxLength.
        If Not Decimal.TryParse(J0021.Text, Nothing) Then
            ' A box that fails is rewritten to "0" rather than left as typed. The page still stops
            ' here, and the user sees the reset box with the focus on it.
            J0021.Text = CStr(0)
            If wErr = False Then
                wErr = True
                wFocus = CType(J0021, System.Web.UI.WebControls.TextBox)
            End If
        Else
            ' Valid input is redisplayed with thousands separators. For example, "1234567" becomes
            ' "1,234,567", and "-1500" becomes "-1,500". The format has no decimal places, so
            ' fractional input is rounded to a whole number on display.
            J0021.Text = String.Format("{0:###,###,###,##0}", CDec(J0021.Text))
        End If

        J0022.Text = StrConv(J0022.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0022.Text, Nothing) Then
            J0022.Text = CStr(0)
            If wErr = False Then
                wErr = True
                wFocus = CType(J0022, System.Web.UI.WebControls.TextBox)
            End If
        Else
            J0022.Text = String.Format("{0:###,###,###,##0}", CDec(J0022.Text))
        End If

        J0032.Text = StrConv(J0032.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0032.Text, Nothing) Then
            J0032.Text = CStr(0)
            If wErr = False Then
                wErr = True
                wFocus = CType(J0032, System.Web.UI.WebControls.TextBox)
            End If
        Else
            J0032.Text = String.Format("{0:###,###,###,##0}", CDec(J0032.Text))
        End If

        '--- 20141210 集計上側(平成25年度)は文字を10文字(半角20文字)にカットする start
        J0023.Text = cm.StrCut(J0023.Text, J0023.MaxLength)
        '--- 20141210 集計上側(平成25年度)は文字を10文字(半角20文字)にカットする end

        J0024.Text = StrConv(J0024.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0024.Text, Nothing) Then
            J0024.Text = CStr(0)
            If wErr = False Then
                wErr = True
                wFocus = CType(J0024, System.Web.UI.WebControls.TextBox)
            End If
        Else
            J0024.Text = String.Format("{0:###,###,###,##0}", CDec(J0024.Text))
        End If

        J0034.Text = StrConv(J0034.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0034.Text, Nothing) Then
            J0034.Text = CStr(0)
            If wErr = False Then
                wErr = True
                wFocus = CType(J0034, System.Web.UI.WebControls.TextBox)
            End If
        Else
            ' This box uses "0" instead of the grouped format, so the value shows without commas.
            ' For example, "12345" stays "12345" and "12.6" becomes "13".
            J0034.Text = String.Format("{0:0}", CDec(J0034.Text))
        End If

        J0035.Text = StrConv(J0035.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0035.Text, Nothing) Then
            J0035.Text = CStr(0)
            If wErr = False Then
                wErr = True
                wFocus = CType(J0035, System.Web.UI.WebControls.TextBox)
            End If
        Else
            J0035.Text = String.Format("{0:###,###,###,##0}", CDec(J0035.Text))
        End If

        J0101.Text = StrConv(J0101.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0101.Text, Nothing) Then
            J0101.Text = CStr(0)
            If wErr = False Then
                wErr = True
                wFocus = CType(J0101, System.Web.UI.WebControls.TextBox)
            End If
        Else
            J0101.Text = String.Format("{0:###,###,###,##0}", CDec(J0101.Text))
        End If

        J0131.Text = StrConv(J0131.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0131.Text, Nothing) Then
            J0131.Text = CStr(0)
            If wErr = False Then
                wErr = True
                wFocus = CType(J0131, System.Web.UI.WebControls.TextBox)
            End If
        Else
            J0131.Text = String.Format("{0:###,###,###,##0}", CDec(J0131.Text))
        End If

        J0134.Text = StrConv(J0134.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0134.Text, Nothing) Then
            J0134.Text = CStr(0)
            If wErr = False Then
                wErr = True
                wFocus = CType(J0134, System.Web.UI.WebControls.TextBox)
            End If
        Else
            J0134.Text = String.Format("{0:###,###,###,##0}", CDec(J0134.Text))
        End If

        '--- 20141210 集計上側(平成25年度)は文字を10文字(半角20文字)にカットする start
        J0132.Text = cm.StrCut(J0132.Text, J0132.MaxLength)
        '--- 20141210 集計上側(平成25年度)は文字を10文字(半角20文字)にカットする end

        J0133.Text = StrConv(J0133.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0133.Text, Nothing) Then
            J0133.Text = CStr(0)
            If wErr = False Then
                wErr = True
                wFocus = CType(J0133, System.Web.UI.WebControls.TextBox)
            End If
        Else
            J0133.Text = String.Format("{0:###,###,###,##0}", CDec(J0133.Text))
        End If

        J0136.Text = StrConv(J0136.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0136.Text, Nothing) Then
            J0136.Text = CStr(0)
            If wErr = False Then
                wErr = True
                wFocus = CType(J0136, System.Web.UI.WebControls.TextBox)
            End If
        Else
            ' This box also uses "0" with no thousands separators, in the same way as J0034.
            J0136.Text = String.Format("{0:0}", CDec(J0136.Text))
        End If

        J0137.Text = StrConv(J0137.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0137.Text, Nothing) Then
            J0137.Text = CStr(0)
            If wErr = False Then
                wErr = True
                wFocus = CType(J0137, System.Web.UI.WebControls.TextBox)
            End If
        Else
            J0137.Text = String.Format("{0:###,###,###,##0}", CDec(J0137.Text))
        End If

        J0160.Text = StrConv(J0160.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0160.Text, Nothing) Then
            J0160.Text = CStr(0)
            If wErr = False Then
                wErr = True
                wFocus = CType(J0160, System.Web.UI.WebControls.TextBox)
            End If
        Else
            ' "##0" behaves like "0" here: whole digits without commas. For example, "1234" stays
            ' "1234".
            J0160.Text = String.Format("{0:##0}", CDec(J0160.Text))
        End If

        J0052.Text = StrConv(J0052.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0052.Text, Nothing) Then
            J0052.Text = CStr(0)
            If wErr = False Then
                wErr = True
                wFocus = CType(J0052, System.Web.UI.WebControls.TextBox)
            End If
        Else
            J0052.Text = String.Format("{0:###,###,###,##0}", CDec(J0052.Text))
        End If

        J0082.Text = StrConv(J0082.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0082.Text, Nothing) Then
            J0082.Text = CStr(0)
            If wErr = False Then
                wErr = True
                wFocus = CType(J0082, System.Web.UI.WebControls.TextBox)
            End If
        Else
            J0082.Text = String.Format("{0:###,###,###,##0}", CDec(J0082.Text))
        End If

        J0092.Text = StrConv(J0092.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0092.Text, Nothing) Then
            J0092.Text = CStr(0)
            If wErr = False Then
                wErr = True
                wFocus = CType(J0092, System.Web.UI.WebControls.TextBox)
            End If
        Else
            J0092.Text = String.Format("{0:###,###,###,##0}", CDec(J0092.Text))
        End If

        J0142.Text = StrConv(J0142.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0142.Text, Nothing) Then
            J0142.Text = CStr(0)
            If wErr = False Then
                wErr = True
                wFocus = CType(J0142, System.Web.UI.WebControls.TextBox)
            End If
        Else
            J0142.Text = String.Format("{0:###,###,###,##0}", CDec(J0142.Text))
        End If

        J0122.Text = StrConv(J0122.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0122.Text, Nothing) Then
            J0122.Text = CStr(0)
            If wErr = False Then
                wErr = True
                wFocus = CType(J0122, System.Web.UI.WebControls.TextBox)
            End If
        Else
            J0122.Text = String.Format("{0:###,###,###,##0}", CDec(J0122.Text))
        End If

        J0172.Text = StrConv(J0172.Text, VbStrConv.Narrow, 0)
        If Not Decimal.TryParse(J0172.Text, Nothing) Then
            J0172.Text = CStr(0)
            If wErr = False Then
                wErr = True
                wFocus = CType(J0172, System.Web.UI.WebControls.TextBox)
            End If
        Else
            J0172.Text = String.Format("{0:###,###,###,##0}", CDec(J0172.Text))
        End If

        ' All boxes are normalised before this point, even after an error. Every box the user sees
        ' therefore shows either a formatted number or "0".
        If wErr = True Then
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' wFocus is safe to use here because it was set in the same step that set wErr.
            wFocus.Focus()
        Else
            Gamen_Check = True
        End If

    End Function

    ''' <summary>
    ''' Update Sql set Str
    ''' </summary>

    Private Function Sql_Update_Set_01() As String
        ' The caller receives only the SQL text; nothing is run here. Each numeric box goes
        ' through Decimal.Parse and then ToString, which removes the grouping commas Gamen_Check
        ' added. For example, "1,234,567" is written as 1234567.
        Sql_Update_Set_01 = "UPDATE JISY01 SET "

        '集計①用項目
        Sql_Update_Set_01 += " J0901 =  " + Decimal.Parse(J0901.Text).ToString() '一人当たりの費用額（目標）
        ' Boxes not normalised by Gamen_Check, such as J0901, J0031 and J0036, are parsed as they
        ' stand. A non-numeric value in any of them makes Decimal.Parse throw FormatException, and
        ' no SQL text is returned.
        Sql_Update_Set_01 += ",J0021 =  " + Decimal.Parse(J0021.Text).ToString() 'Ａの計
        Sql_Update_Set_01 += ",J0031 =  " + Decimal.Parse(J0031.Text).ToString() '理由
        Sql_Update_Set_01 += ",J0022 =  " + Decimal.Parse(J0022.Text).ToString() 'Ａ①　脳内出血
        ' Some columns do not share the box's name: J0032 is stored in J0032_A, and J0035, J0036,
        ' J0041 and J0042 also map to columns with the _A suffix.
        Sql_Update_Set_01 += ",J0032_A =  " + Decimal.Parse(J0032.Text).ToString() '該当者数
        ' The two text columns, J0023_A and J0132, are quoted with single quotes after passing
        ' through cm.SanitizeSQL. All other values are written unquoted as numbers.
        Sql_Update_Set_01 += ",J0023_A = '" + cm.SanitizeSQL(J0023.Text) + "'" 'Ａ①備考欄に記載する内容

        Sql_Update_Set_01 += ",J0024 =  " + Decimal.Parse(J0024.Text).ToString() 'Ａ②　脳梗塞
        Sql_Update_Set_01 += ",J0034 =  " + Decimal.Parse(J0034.Text).ToString() '該当者数
        Sql_Update_Set_01 += ",J0035_A =  " + Decimal.Parse(J0035.Text).ToString() '新規　レセプト件数
        Sql_Update_Set_01 += ",J0036_A =  " + Decimal.Parse(J0036.Text).ToString() '新規　再掲/レセプト

        Sql_Update_Set_01 += ",J0101 =  " + Decimal.Parse(J0101.Text).ToString() 'Ｂの計
        Sql_Update_Set_01 += ",J0111 =  " + Decimal.Parse(J0111.Text).ToString() '新規　新規該当レセプト件数

        Sql_Update_Set_01 += ",J0131 =  " + Decimal.Parse(J0131.Text).ToString() 'Ｃの計

        Sql_Update_Set_01 += ",J0134 =  " + Decimal.Parse(J0134.Text).ToString() 'Ｃ① 慢性腎臓病（透析あり）

        Sql_Update_Set_01 += ",J0132 = '" + cm.SanitizeSQL(J0132.Text) + "'" '医療費分析及び疾病別分析用の傷病名

        Sql_Update_Set_01 += ",J0133 =  " + Decimal.Parse(J0133.Text).ToString() '医療費分析及び疾病別分析用の再掲/レセプト数
        Sql_Update_Set_01 += ",J0136 =  " + Decimal.Parse(J0136.Text).ToString() '医療費分析及び疾病別分析用の該当者数
        Sql_Update_Set_01 += ",J0137 =  " + Decimal.Parse(J0137.Text).ToString() '医療費分析及び疾病別分析用の新規レセプト件数

        Sql_Update_Set_01 += ",J0138 =  " + Decimal.Parse(J0138.Text).ToString() '新たな保健事業の実施率の算出用の再掲/レセプト数
        Sql_Update_Set_01 += ",J0139 =  " + Decimal.Parse(J0139.Text).ToString() '新たな保健事業の実施率の算出用の該当者数

        Sql_Update_Set_01 += ",J0041_A =  " + Decimal.Parse(J0041.Text).ToString() '中分類７　該当者数
        Sql_Update_Set_01 += ",J0042_A =  " + Decimal.Parse(J0042.Text).ToString() '中分類１０　該当者数
        Sql_Update_Set_01 += ",J0043 =  " + Decimal.Parse(J0043.Text).ToString() '中分類１１　該当者数

        Sql_Update_Set_01 += ",J0160 =  " + Decimal.Parse(J0160.Text).ToString() 'Ｅの計（総括表個人別得点の計）"

        'B 高額かつ長期的な支援が必要となる者 Or B+H  中分類１１（腎不全）
        Sql_Update_Set_01 += ",J0051 =  " + Decimal.Parse(J0051.Text).ToString() '＊新規　＊新規及び継続を含む_該当者数
        Sql_Update_Set_01 += ",J0052 =  " + Decimal.Parse(J0052.Text).ToString() '（再掲／レセプト数）

        'B 高額かつ長期的な支援が必要となる者 Or B+H  中分類１２（脳卒中）
        Sql_Update_Set_01 += ",J0053 =  " + Decimal.Parse(J0053.Text).ToString() '＊新規　＊新規及び継続を含む_該当者数
        Sql_Update_Set_01 += ",J0054 =  " + Decimal.Parse(J0054.Text).ToString() '（再掲／レセプト数）

        Sql_Update_Set_01 += ",J0061 =  " + Decimal.Parse(J0061.Text).ToString() '中分類７（新規該当レセプト件数…v数値_新規該当レセプト件数）
        Sql_Update_Set_01 += ",J0062 =  " + Decimal.Parse(J0062.Text).ToString() '中分類７（新規該当レセプト件数…再掲／レセプト_（再掲／レセプト））

        Sql_Update_Set_01 += ",J0063 =  " + Decimal.Parse(J0063.Text).ToString() '中分類１２（新規該当レセプト件数…v数値_新規該当レセプト件数）
        Sql_Update_Set_01 += ",J0064 =  " + Decimal.Parse(J0064.Text).ToString() '中分類１２（新規該当レセプト件数…再掲／レセプト_（再掲／レセプト））

        Sql_Update_Set_01 += ",J0065 =  " + Decimal.Parse(J0065.Text).ToString() '中分類１１（新規該当レセプト件数…v数値_新規該当レセプト件数）
        Sql_Update_Set_01 += ",J0066 =  " + Decimal.Parse(J0066.Text).ToString() '中分類１１（新規該当レセプト件数…再掲／レセプト_（再掲／レセプト））

        Sql_Update_Set_01 += ",J0071 =  " + Decimal.Parse(J0071.Text).ToString() '介護　一人当たり給付費（点／年）（中分類７_介護）
        Sql_Update_Set_01 += ",J0072 =  " + Decimal.Parse(J0072.Text).ToString() '　　（中分類１２_介護）
        Sql_Update_Set_01 += ",J0073 =  " + Decimal.Parse(J0073.Text).ToString() '　　（中分類１１_介護）
        Sql_Update_Set_01 += ",J0074 =  " + Decimal.Parse(J0074.Text).ToString() 'データ元（v選択してください_データ元）

        Sql_Update_Set_01 += ",J0081 =  " + Decimal.Parse(J0081.Text).ToString() 'レセプト１件当たり医療費（点／件)（中分類７_レセプト件数）
        Sql_Update_Set_01 += ",J0082 =  " + Decimal.Parse(J0082.Text).ToString() '　　（中分類７_医療費額）
        Sql_Update_Set_01 += ",J0083 =  " + Decimal.Parse(J0083.Text).ToString() '　　（中分類１２_レセプト件数）
        Sql_Update_Set_01 += ",J0084 =  " + Decimal.Parse(J0084.Text).ToString() '　　（中分類１２_医療費額）
        Sql_Update_Set_01 += ",J0091 =  " + Decimal.Parse(J0091.Text).ToString() 'データ元（v選択してください_データ元）
        Sql_Update_Set_01 += ",J0092 =  " + Decimal.Parse(J0092.Text).ToString() '　　（中分類１１_医療費額）
        Sql_Update_Set_01 += ",J0093 =  " + Decimal.Parse(J0093.Text).ToString() '　　（中分類１２_レセプト件数）
        Sql_Update_Set_01 += ",J0094 =  " + Decimal.Parse(J0094.Text).ToString() '　　（中分類１２_医療費額）

        'Ｃ①　目標疾病以外の様式１－１の中分類に定める疾病、かつ生活習慣病関連 Or Ｃ②　中分類８～１９以外の疾病 or Ｃ③　中分類８～１９のうち生活習慣病関連の疾病 
        Sql_Update_Set_01 += ",J0141 =  " + Decimal.Parse(J0141.Text).ToString() '（重複医療件数）
        Sql_Update_Set_01 += ",J0142 =  " + Decimal.Parse(J0142.Text).ToString() '医療費額
        Sql_Update_Set_01 += ",J0143 =  " + Decimal.Parse(J0143.Text).ToString() 'データ元（再掲／レセプト）
        Sql_Update_Set_01 += ",J0144 =  " + Decimal.Parse(J0144.Text).ToString() '（対象者数）

        'Ｃの計（新規）
        Sql_Update_Set_01 += ",J0121 =  " + Decimal.Parse(J0121.Text).ToString() '（新規　重複医療件数（上段：再掲下段：推計値））
        Sql_Update_Set_01 += ",J0122 =  " + Decimal.Parse(J0122.Text).ToString() '　　　　医療費額
        Sql_Update_Set_01 += ",J0123 =  " + Decimal.Parse(J0123.Text).ToString() 'データ元（新規　再掲／レセプト）
        Sql_Update_Set_01 += ",J0124 =  " + Decimal.Parse(J0124.Text).ToString() '　　　　（対象者数）

        'Ｅの計（新規）
        Sql_Update_Set_01 += ",J0171 =  " + Decimal.Parse(J0171.Text).ToString() '（内臓脂肪症候群の該当者）
        Sql_Update_Set_01 += ",J0172 =  " + Decimal.Parse(J0172.Text).ToString() '（同予備軍）
        Sql_Update_Set_01 += ",J0173 =  " + Decimal.Parse(J0173.Text).ToString() '（上記以外の腹囲基準超）
        Sql_Update_Set_01 += ",J0174 =  " + Decimal.Parse(J0174.Text).ToString() '高齢者健診

        ' The new update-check key gupdchk(0) is written into the row. The WHERE clause below
        ' matches the row only when its stored key still equals gupdchk(1), so a row changed
        ' elsewhere since loading is left untouched.
        Sql_Update_Set_01 += ",UPDCHK = '" + gupdchk(0) + "'"

        ' NENDO is compared as quoted text, while TCD and HCD are compared as numbers. The extra
        ' range means an HCD outside 300 to 887 inclusive matches no row.
        Sql_Update_Set_01 += "  where NENDO =  '" + CStr(gﾈﾝﾄﾞ) + "' " _
            + " and  TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() + " " _
            + " and  HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() + "" _
            + " and  HCD between 300 and 887"
        ' The statement ends with a semicolon. The WHERE text is appended after the SET list, so
        ' all SET items must be added before this point.
        Sql_Update_Set_01 += " AND UPDCHK = '" + gupdchk(1) + "';"
        Return Sql_Update_Set_01
    End Function

    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        ' The check button only hands off to Data_Check. It does not call Gamen_Check.
        Call Data_Check()
    End Sub

    ''' <summary>
    ''' [登録]ボタン押下時処理
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click

        ' The connection object is created before the Try block so that the Finally block can
        ' always disconnect it.
        Dim cn As New OdbcDbIf
        ' wNowChk keeps the update-check keys as they were before this attempt, so the Catch block
        ' can put them back after a failure.
        Dim wNowChk() As String = {String.Empty, String.Empty, String.Empty}
        Dim wMName As String = Reflection.MethodBase.GetCurrentMethod.Name

        '''' 画面入力項目チェック
        If Gamen_Check() = False Then Exit Sub
        ' Validation runs before any connection is opened, so invalid input never touches the
        ' database.
        wNowChk(0) = gupdchk(0)
        wNowChk(1) = gupdchk(1)
        wNowChk(2) = gupdchk(2)
        Try
            ' Data_Update, J01更2 and Data_Set all share this one connection and transaction. A
            ' failure in any of them rolls back all three together.
            cn.Connect("kokuho", "kokuho", "kokuho", -1)       ''DB(kokuho)接続
            cn.BeginTransaction()       ''トランザクション開始
            Data_Update(cn)            ''[更]処理へ
            ' The object is given the same three key values as the page, so it works on the same
            ' row.
            Dim au As New ClsKousin(cn) With {.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ, .gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, .gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ}
            au.J01更2(0)
            ' Data_Set reloads the page from the database inside the same transaction, so the
            ' screen shows the values as committed.
            Data_Set(cn)               ''再表示
            cn.CommitTransaction()      ''コミット
            ' An empty OnClientClick marks that a registration has committed. 戻るボタン_Click reads
            ' this marker to run post-registration processing instead of deleting the row.
            Me.戻るボタン.OnClientClick = "" '' Gobackボタン制御

            'メッセージ出力
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()

        Catch ex As Exception
            ' After a failure, gupdchk(1) and gupdchk(2) are restored from the snapshot, while
            ' gupdchk(0) is set to empty. The array is written back to Session("UpdChk") so the
            ' next postback sees these values.
            gupdchk(0) = String.Empty
            gupdchk(1) = wNowChk(1)
            gupdchk(2) = wNowChk(2)
            Session("UpdChk") = gupdchk     ''//エラー表示時、更新チェックキーを「起動時の値に戻す」
            ' The rollback runs after the keys are restored. Finally still disconnects even though
            ' Catch leaves through Exit Sub.
            cn.RollbackTransaction()    ''ロールバック
            Dim wIPアドレス As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim wブラウザ情報 As String = Request.Browser.Browser + Request.Browser.Version
            ' The log entry records the client address, browser name and version, user id, page
            ' name, method name, and the exception's source and message.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, wIPアドレス, wブラウザ情報, guserid, "J01画2", wMName, ex.Source, ex.Message))
            JMsgBox(wMName, ex.Message)
            Exit Sub
        Finally
            cn.Disconnect()

        End Try

    End Sub

    ''' <summary>
    ''' 計算式（新規・仕様等）ボタン押下時処理
    ''' </summary>
    ''' <remarks>
    ''' 暫定対応
    ''' </remarks>
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click

        '' 計算式表示（PDF）
        Call Window_Open("PDF/J010000K_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

    End Sub

    ''' <summary>
    ''' 戻るボタン押下時処理
    ''' </summary>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        ' When pm.gLock is 1, the page redirects at once. The default Response.Redirect ends the
        ' response, so nothing below this point runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                '// 健診・保健指導実績総括表(TALBETRA)  --> [担当者別/事業所別]
                Response.Redirect("JMENU1.aspx")
            Else
                '// 健診・保健指導実績総括表(TALBETRA)  --> [事業所選択]
                Response.Redirect(gmenu)
            End If
        End If

        ' An empty OnClientClick means a registration committed on this page (see 登録ボタン_Click). A
        ' non-empty value means no registration happened.
        If 戻るボタン.OnClientClick = "" Then
            '' Update されている
            Dim au As New ClsJan
            ' These bounds match the HCD range used in the WHERE clause of Sql_Update_Set_01.
            Dim pNo As Integer = 300 '''暫定 mod str
            Dim pNo2 As Integer = 887
            ' This is called with the page's three keys and two zero arguments.
            au.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, pNo, pNo2)
            '''暫定 mod end
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "入力処理　様式１", "")
        Else
            '' Update されていない
            Dim cn As New OdbcDbIf
            '''暫定 mod str
            Dim SqlCmd As String = "Delete From JISY01 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            '''暫定 mod end
            If cm.Refer2("実績有無表", "FLG35", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                ' The JISY01 row for this key is deleted only when cm.Refer2 on 実績有無表.FLG35 for
                ' the same key returns 0. Otherwise the row is kept.
                cn.Connect("kokuho", "kokuho", "kokuho", -1)           ''//コネクト
                Try
                    cn.ExecuteSql5(SqlCmd, -1)
                Finally
                    ' The connection is disconnected and disposed even when ExecuteSql5 throws. No
                    ' Catch block exists here, so the exception still propagates.
                    cn.Disconnect()
                    cn.Dispose()
                End Try
            End If
            ' Both branches write an operation log, with "（キャンセル）" marking the path that did not
            ' register.
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "入力処理　様式１（キャンセル）", "")
        End If

        ' When gmenu is empty, control returns to JMENU1.aspx; otherwise it goes to the page
        ' stored in gmenu.
        If gmenu = "" Then
            ''// 健診・保健指導実績総括表(TALBETRA) --> [担当者別/事業所別]
            Response.Redirect("JMENU1.aspx")
        Else
            ''// 健診・保健指導実績総括表(TALBETRA) --> [事業所選択]
            Response.Redirect(gmenu)
        End If

    End Sub


    ''' <summary>
    ''' 画面オープン設定を行う
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        Dim wRandom As New Random
        ' Next(99999) returns a value from 0 to 99998, padded to five digits, so 42 becomes
        ' "Key00042". The random key lets several popups be registered in one request, because a
        ' second startup script with the same type and key would be ignored.
        Dim wKey As String = wRandom.Next(99999).ToString("00000")
        ' The popup opens at the top-left corner of the screen, 900 by 750 pixels, with scrollbars
        ' and resizing enabled. pTitle is used as the window name.
        ClientScript.RegisterStartupScript(Me.GetType, "Key" & wKey, "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    ''' <summary>
    ''' システムエラーメッセージ
    ''' </summary>
    ''' <param name="pMsg1"></param>
    ''' <param name="pMsg2"></param>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' CR, LF and both quote characters are removed from the second text so it cannot end the
        ' JavaScript string literal early. The two texts are joined with "\n", which alert shows
        ' as a line break.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The script key is always "Mess1". If JMsgBox is called twice in one request, only the
        ' first alert is registered.
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>" & "alert('" & pMsg1 & "\n" & pMsg2 & "'); " & "</script>")
    End Sub


End Class
