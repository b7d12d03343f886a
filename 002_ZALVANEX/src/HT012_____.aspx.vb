' Validates and reformats the numeric text boxes of this input page, then fills ten total boxes
' from them. Gamen_Check walks the fields in a fixed order. Each text is converted to narrow
' (half-width) characters and tested as a decimal. A field that parses is rewritten with thousands
' separators, and one that does not is replaced by 0. The first failing field is remembered so
' focus can move there after every field has been handled. The totals are then summed, and the
' function returns False with a message if any field failed, or True otherwise.
Imports System.Web
Imports System.Web.UI.WebControls
Imports Microsoft.AspNet.Identity.Owin
Imports System.Data.SqlClient
Imports System.Math

Partial Public Class HT012画52
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' 入力画面チェック
    ''' </summary>
    Private Function Gamen_Check() As Boolean

        '**********************************************************************
        '＜機能＞   入力画面のチェックを行う
        '＜ＯＵＴ＞ Gamen_Check   :画面入力チェック戻り値
        '＜構造＞   1.初期化
        '           2.入力項目チェック　※エラーの場合は画面にFocustingし以降の処理は行わない
        '**********************************************************************
        Gamen_Check = False                  '画面入力チェック戻り値

        '一旦ときほぐし
        Dim WInputOK = False                     'チェックエラー
        ' WObj holds only the first text box that fails, in the order the checks run. It stays
        ' Nothing when every field parses. Focus is called on it only when the error flag WInputOK
        ' is True, and every branch that sets the flag assigns WObj in the same step, so WObj is
        ' never Nothing at that point.
        Dim WObj As TextBox = Nothing            'オブジェクト
        '数字が不適切
        '半角
        'H091　備品購入 台数
        H091.Text = StrConv(H091.Text, VbStrConv.Narrow)
        ' The text was narrowed first, so full-width digits pass Decimal.TryParse and Decimal.Parse. The
        ' narrowed text is written back even if the check then fails. A blank field is not
        ' numeric, so it counts as an error and becomes 0.
        If Decimal.TryParse(H091.Text, Nothing) = False Then
            ' Writing "0" back means the returned page shows 0 in this field. The totals further
            ' down then add 0 for it, so their Decimal.Parse calls never meet text that failed
            ' this check.
            H091.Text = CStr(0)
            ' Only the first failing field sets the flag and WObj. Later failures are still reset
            ' to 0 but do not move the focus target, so if H091 and H094 are both bad, focus goes
            ' to H091.
            If WInputOK = False Then
                ' Setting the flag does not stop the run. Every remaining field is still narrowed,
                ' checked and formatted, so one bad entry never leaves later fields unformatted or
                ' kept out of the totals.
                WInputOK = True
                ' WObj is declared as TextBox, so every control assigned here must be a TextBox
                ' for the code to compile.
                WObj = H091
            End If        '###,###,###,##0
        Else
            ' Decimal.TryParse uses the current culture with a number style that allows thousands
            ' separators and surrounding spaces. A value formatted here on an earlier postback,
            ' such as "1,234", therefore parses again and is written back unchanged. The format
            ' has no decimal places, so a fraction is rounded for display: "1234.4" becomes
            ' "1,234". That rounded text is what the totals add later. A negative value keeps its
            ' sign, for example "-1,234".
            H091.Text = String.Format("{0:###,###,###,##0}", CDec(H091.Text))
        End If

        'H092　備品購入 概数
        H092.Text = StrConv(H092.Text, VbStrConv.Narrow)
        ' Narrowing also turns a full-width comma or space into its half-width form, so an entry
        ' typed as full-width "１，２００" passes as "1,200". H092 is the second of the seven fields
        ' summed into H098.
        If Decimal.TryParse(H092.Text, Nothing) = False Then
            ' An empty or all-space field ends up here as well, because TryParse rejects blank
            ' text, so clearing a box and posting back both flags an error and shows 0.
            H092.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H092
            End If        '###,###,###,##0
        Else
            H092.Text = String.Format("{0:###,###,###,##0}", CDec(H092.Text))
        End If

        'H094　備品購入 単価
        H094.Text = StrConv(H094.Text, VbStrConv.Narrow)
        ' H094 also feeds H098. An entry such as "1500.6" is shown as "1,501", and that shown
        ' value, not the typed fraction, enters the sum.
        If Decimal.TryParse(H094.Text, Nothing) = False Then
            H094.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H094
            End If
        Else
            H094.Text = String.Format("{0:###,###,###,##0}", CDec(H094.Text))
        End If

        'H095　備品購入 消費税
        H095.Text = StrConv(H095.Text, VbStrConv.Narrow)
        ' H095 is the fourth addend of H098. A value with a currency sign or other symbol that
        ' TryParse does not accept fails here and becomes 0.
        If Decimal.TryParse(H095.Text, Nothing) = False Then
            H095.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H095
            End If
        Else
            H095.Text = String.Format("{0:###,###,###,##0}", CDec(H095.Text))
        End If

        'H1061　借上 概数 
        H1061.Text = StrConv(H1061.Text, VbStrConv.Narrow)
        ' H1061 is checked after H095 and before H096, and it is one of the seven addends of H098
        ' even though its label names a different group from the other H09x fields.
        If Decimal.TryParse(H1061.Text, Nothing) = False Then
            H1061.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H1061
            End If
        Else
            H1061.Text = String.Format("{0:###,###,###,##0}", CDec(H1061.Text))
        End If

        'H096　借上 １ヵ月の賃借料
        H096.Text = StrConv(H096.Text, VbStrConv.Narrow)
        ' H096 is an addend of H098. Because it is checked after H1061, when both fail focus goes
        ' to H1061.
        If Decimal.TryParse(H096.Text, Nothing) = False Then
            H096.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H096
            End If
        Else
            H096.Text = String.Format("{0:###,###,###,##0}", CDec(H096.Text))
        End If

        'H1062　借上 単数
        H1062.Text = StrConv(H1062.Text, VbStrConv.Narrow)
        ' H1062 is the last of the seven fields summed into H098: H091, H092, H094, H095, H1061,
        ' H096 and H1062.
        If Decimal.TryParse(H1062.Text, Nothing) = False Then
            H1062.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H1062
            End If
        Else
            H1062.Text = String.Format("{0:###,###,###,##0}", CDec(H1062.Text))
        End If

        'H1063　借上 契約月数
        H1063.Text = StrConv(H1063.Text, VbStrConv.Narrow)
        ' H1063 is validated and formatted like the others, but it is not an addend of any of the
        ' ten totals computed at the end.
        If Decimal.TryParse(H1063.Text, Nothing) = False Then
            H1063.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H1063
            End If
        Else
            H1063.Text = String.Format("{0:###,###,###,##0}", CDec(H1063.Text))
        End If

        'H111　設置 台数
        H111.Text = StrConv(H111.Text, VbStrConv.Narrow)
        ' H111 starts the seven fields summed into H118: H111, H112, H114, H115, H1071, H116 and
        ' H1072.
        If Decimal.TryParse(H111.Text, Nothing) = False Then
            H111.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H111
            End If
        Else
            H111.Text = String.Format("{0:###,###,###,##0}", CDec(H111.Text))
        End If

        'H112　設置 概数
        H112.Text = StrConv(H112.Text, VbStrConv.Narrow)
        ' H112 feeds H118. With H111 "2" and H112 "1,000" and the other five at 0, H118 becomes
        ' "1,002".
        If Decimal.TryParse(H112.Text, Nothing) = False Then
            H112.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H112
            End If
        Else
            H112.Text = String.Format("{0:###,###,###,##0}", CDec(H112.Text))
        End If

        'H114　設置 単価
        H114.Text = StrConv(H114.Text, VbStrConv.Narrow)
        ' H114 feeds H118. A value above the range of Decimal fails TryParse, so it is treated
        ' like any other unparsable text and becomes 0.
        If Decimal.TryParse(H114.Text, Nothing) = False Then
            H114.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H114
            End If
        Else
            H114.Text = String.Format("{0:###,###,###,##0}", CDec(H114.Text))
        End If

        'H115　設置 消費税
        H115.Text = StrConv(H115.Text, VbStrConv.Narrow)
        ' H115 is the fourth addend of H118.
        If Decimal.TryParse(H115.Text, Nothing) = False Then
            H115.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H115
            End If
        Else
            H115.Text = String.Format("{0:###,###,###,##0}", CDec(H115.Text))
        End If

        'H1071　移設 概数 
        H1071.Text = StrConv(H1071.Text, VbStrConv.Narrow)
        ' H1071 is checked between H115 and H116 and is summed into H118, not into a separate
        ' total.
        If Decimal.TryParse(H1071.Text, Nothing) = False Then
            H1071.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H1071
            End If
        Else
            H1071.Text = String.Format("{0:###,###,###,##0}", CDec(H1071.Text))
        End If

        'H116　移設 単数
        H116.Text = StrConv(H116.Text, VbStrConv.Narrow)
        ' H116 feeds H118.
        If Decimal.TryParse(H116.Text, Nothing) = False Then
            H116.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H116
            End If
        Else
            H116.Text = String.Format("{0:###,###,###,##0}", CDec(H116.Text))
        End If

        'H1072　移設 契約月数
        H1072.Text = StrConv(H1072.Text, VbStrConv.Narrow)
        ' H1072 is the last addend of H118.
        If Decimal.TryParse(H1072.Text, Nothing) = False Then
            H1072.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H1072
            End If
        Else
            H1072.Text = String.Format("{0:###,###,###,##0}", CDec(H1072.Text))
        End If

        'H1073　移設 移設後月数（複数月）
        H1073.Text = StrConv(H1073.Text, VbStrConv.Narrow)
        ' H1073, like H1063, is only checked and formatted here and is not part of any total
        ' below.
        If Decimal.TryParse(H1073.Text, Nothing) = False Then
            H1073.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H1073
            End If
        Else
            H1073.Text = String.Format("{0:###,###,###,##0}", CDec(H1073.Text))
        End If

        'H1081　撤去 概数 
        H1081.Text = StrConv(H1081.Text, VbStrConv.Narrow)
        ' H1081 starts the seven fields summed into H1088, which are H1081 through H1087. These
        ' include the H1084 to H1087 fields labelled as a different group.
        If Decimal.TryParse(H1081.Text, Nothing) = False Then
            H1081.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H1081
            End If
        Else
            H1081.Text = String.Format("{0:###,###,###,##0}", CDec(H1081.Text))
        End If

        'H1082　撤去 単価
        H1082.Text = StrConv(H1082.Text, VbStrConv.Narrow)
        ' H1082 feeds H1088.
        If Decimal.TryParse(H1082.Text, Nothing) = False Then
            H1082.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H1082
            End If
        Else
            H1082.Text = String.Format("{0:###,###,###,##0}", CDec(H1082.Text))
        End If

        'H1083　撤去　消費税
        H1083.Text = StrConv(H1083.Text, VbStrConv.Narrow)
        ' H1083 feeds H1088.
        If Decimal.TryParse(H1083.Text, Nothing) = False Then
            H1083.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H1083
            End If
        Else
            H1083.Text = String.Format("{0:###,###,###,##0}", CDec(H1083.Text))
        End If

        'H1084　交換 台数
        H1084.Text = StrConv(H1084.Text, VbStrConv.Narrow)
        ' H1084 is checked here and added into H1088 together with the H1081 to H1083 fields
        ' before it.
        If Decimal.TryParse(H1084.Text, Nothing) = False Then
            H1084.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H1084
            End If
        Else
            H1084.Text = String.Format("{0:###,###,###,##0}", CDec(H1084.Text))
        End If

        'H1085　交換 概数
        H1085.Text = StrConv(H1085.Text, VbStrConv.Narrow)
        ' H1085 feeds H1088.
        If Decimal.TryParse(H1085.Text, Nothing) = False Then
            H1085.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H1085
            End If
        Else
            H1085.Text = String.Format("{0:###,###,###,##0}", CDec(H1085.Text))
        End If


        'H1086　交換 単価
        H1086.Text = StrConv(H1086.Text, VbStrConv.Narrow)
        ' H1086 feeds H1088.
        If Decimal.TryParse(H1086.Text, Nothing) = False Then
            H1086.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H1086
            End If
        Else
            H1086.Text = String.Format("{0:###,###,###,##0}", CDec(H1086.Text))
        End If

        'H1087　交換　消費税
        H1087.Text = StrConv(H1087.Text, VbStrConv.Narrow)
        ' H1087 is the last addend of H1088.
        If Decimal.TryParse(H1087.Text, Nothing) = False Then
            H1087.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H1087
            End If
        Else
            H1087.Text = String.Format("{0:###,###,###,##0}", CDec(H1087.Text))
        End If

        'H1091　【参考】サーバ等 台数
        H1091.Text = StrConv(H1091.Text, VbStrConv.Narrow)
        ' H1091 starts the seven fields summed into H1098, which are H1091 through H1097 in that
        ' order.
        If Decimal.TryParse(H1091.Text, Nothing) = False Then
            H1091.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H1091
            End If
        Else
            H1091.Text = String.Format("{0:###,###,###,##0}", CDec(H1091.Text))
        End If

        'H1092　【参考】サーバ等 概数
        H1092.Text = StrConv(H1092.Text, VbStrConv.Narrow)
        ' H1092 feeds H1098.
        If Decimal.TryParse(H1092.Text, Nothing) = False Then
            H1092.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H1092
            End If
        Else
            H1092.Text = String.Format("{0:###,###,###,##0}", CDec(H1092.Text))
        End If

        'H1093　【参考】サーバ等 単価
        H1093.Text = StrConv(H1093.Text, VbStrConv.Narrow)
        ' H1093 feeds H1098.
        If Decimal.TryParse(H1093.Text, Nothing) = False Then
            H1093.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H1093
            End If
        Else
            H1093.Text = String.Format("{0:###,###,###,##0}", CDec(H1093.Text))
        End If

        'H1094　【参考】 消費税
        H1094.Text = StrConv(H1094.Text, VbStrConv.Narrow)
        ' H1094 feeds H1098.
        If Decimal.TryParse(H1094.Text, Nothing) = False Then
            H1094.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H1094
            End If
        Else
            H1094.Text = String.Format("{0:###,###,###,##0}", CDec(H1094.Text))
        End If

        'H1095　【参考】ストレージ 概数
        H1095.Text = StrConv(H1095.Text, VbStrConv.Narrow)
        ' H1095 feeds H1098.
        If Decimal.TryParse(H1095.Text, Nothing) = False Then
            H1095.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H1095
            End If
        Else
            H1095.Text = String.Format("{0:###,###,###,##0}", CDec(H1095.Text))
        End If

        'H1096　【参考】ストレージ 単数
        H1096.Text = StrConv(H1096.Text, VbStrConv.Narrow)
        ' H1096 feeds H1098.
        If Decimal.TryParse(H1096.Text, Nothing) = False Then
            H1096.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H1096
            End If
        Else
            H1096.Text = String.Format("{0:###,###,###,##0}", CDec(H1096.Text))
        End If

        'H1097　【参考】ストレージ 単価
        H1097.Text = StrConv(H1097.Text, VbStrConv.Narrow)
        ' H1097 is the last addend of H1098.
        If Decimal.TryParse(H1097.Text, Nothing) = False Then
            H1097.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H1097
            End If
        Else
            H1097.Text = String.Format("{0:###,###,###,##0}", CDec(H1097.Text))
        End If


        'H674 系統⑧ 民　既
        H674.Text = StrConv(H674.Text, VbStrConv.Narrow)
        ' H674 starts the seven fields summed into H679: H674, H675, H676, H677, H1101, H678 and
        ' H1102.
        If Decimal.TryParse(H674.Text, Nothing) = False Then
            H674.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H674
            End If
        Else
            H674.Text = String.Format("{0:###,###,###,##0}", CDec(H674.Text))
        End If

        'H675 系統⑧ 民　新
        H675.Text = StrConv(H675.Text, VbStrConv.Narrow)
        ' H675 feeds H679.
        If Decimal.TryParse(H675.Text, Nothing) = False Then
            H675.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H675
            End If
        Else
            H675.Text = String.Format("{0:###,###,###,##0}", CDec(H675.Text))
        End If

        'H676 系統⑧ 民　差引
        H676.Text = StrConv(H676.Text, VbStrConv.Narrow)
        ' H676 is taken as typed, not derived here from H674 and H675. It is only checked and
        ' added into H679 like the other six.
        If Decimal.TryParse(H676.Text, Nothing) = False Then
            H676.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H676
            End If
        Else
            H676.Text = String.Format("{0:###,###,###,##0}", CDec(H676.Text))
        End If

        'H677 系統⑧ 住居　既
        H677.Text = StrConv(H677.Text, VbStrConv.Narrow)
        ' H677 feeds H679.
        If Decimal.TryParse(H677.Text, Nothing) = False Then
            H677.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H677
            End If
        Else
            H677.Text = String.Format("{0:###,###,###,##0}", CDec(H677.Text))
        End If

        'H1101 系統⑧ 住居　新 
        H1101.Text = StrConv(H1101.Text, VbStrConv.Narrow)
        ' H1101 is checked between H677 and H678 and is the fifth addend of H679.
        If Decimal.TryParse(H1101.Text, Nothing) = False Then
            H1101.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H1101
            End If
        Else
            H1101.Text = String.Format("{0:###,###,###,##0}", CDec(H1101.Text))
        End If

        'H678 系統⑧ 住居　差引
        H678.Text = StrConv(H678.Text, VbStrConv.Narrow)
        ' H678 feeds H679.
        If Decimal.TryParse(H678.Text, Nothing) = False Then
            H678.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H678
            End If
        Else
            H678.Text = String.Format("{0:###,###,###,##0}", CDec(H678.Text))
        End If

        'H1102 系統⑧ 人員
        H1102.Text = StrConv(H1102.Text, VbStrConv.Narrow)
        ' H1102 is the last addend of H679.
        If Decimal.TryParse(H1102.Text, Nothing) = False Then
            H1102.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H1102
            End If
        Else
            H1102.Text = String.Format("{0:###,###,###,##0}", CDec(H1102.Text))
        End If

        'H694 系統⑨　民 既
        H694.Text = StrConv(H694.Text, VbStrConv.Narrow)
        ' H694 starts the seven fields summed into H699: H694, H695, H696, H697, H1111, H698 and
        ' H1112.
        If Decimal.TryParse(H694.Text, Nothing) = False Then
            H694.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H694
            End If
        Else
            H694.Text = String.Format("{0:###,###,###,##0}", CDec(H694.Text))
        End If

        'H695　系統⑨　民 新 
        H695.Text = StrConv(H695.Text, VbStrConv.Narrow)
        ' H695 feeds H699.
        If Decimal.TryParse(H695.Text, Nothing) = False Then
            H695.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H695
            End If
        Else
            H695.Text = String.Format("{0:###,###,###,##0}", CDec(H695.Text))
        End If

        'H696　系統⑨　民 差引
        H696.Text = StrConv(H696.Text, VbStrConv.Narrow)
        ' H696 is taken as typed and only added into H699. No difference is computed from H694 and
        ' H695.
        If Decimal.TryParse(H696.Text, Nothing) = False Then
            H696.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H696
            End If
        Else
            H696.Text = String.Format("{0:###,###,###,##0}", CDec(H696.Text))
        End If

        'H697　系統⑨　住居 既
        H697.Text = StrConv(H697.Text, VbStrConv.Narrow)
        ' H697 feeds H699.
        If Decimal.TryParse(H697.Text, Nothing) = False Then
            H697.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H697
            End If
        Else
            H697.Text = String.Format("{0:###,###,###,##0}", CDec(H697.Text))
        End If

        'H1111 系統⑨　住居 新 
        H1111.Text = StrConv(H1111.Text, VbStrConv.Narrow)
        ' H1111 is the fifth addend of H699, checked between H697 and H698.
        If Decimal.TryParse(H1111.Text, Nothing) = False Then
            H1111.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H1111
            End If
        Else
            H1111.Text = String.Format("{0:###,###,###,##0}", CDec(H1111.Text))
        End If

        'H698　系統⑨　住居 差引
        H698.Text = StrConv(H698.Text, VbStrConv.Narrow)
        ' H698 feeds H699.
        If Decimal.TryParse(H698.Text, Nothing) = False Then
            H698.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H698
            End If
        Else
            H698.Text = String.Format("{0:###,###,###,##0}", CDec(H698.Text))
        End If

        'H1112　系統⑨　人員
        H1112.Text = StrConv(H1112.Text, VbStrConv.Narrow)
        ' H1112 is the last addend of H699.
        If Decimal.TryParse(H1112.Text, Nothing) = False Then
            H1112.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H1112
            End If
        Else
            H1112.Text = String.Format("{0:###,###,###,##0}", CDec(H1112.Text))
        End If

        'H704 系統10　民 既
        H704.Text = StrConv(H704.Text, VbStrConv.Narrow)
        ' H704 starts the seven fields summed into H709: H704, H705, H706, H707, H1121, H708 and
        ' H1122.
        If Decimal.TryParse(H704.Text, Nothing) = False Then
            H704.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H704
            End If
        Else
            H704.Text = String.Format("{0:###,###,###,##0}", CDec(H704.Text))
        End If

        'H705　系統10　民 新 
        H705.Text = StrConv(H705.Text, VbStrConv.Narrow)
        ' H705 feeds H709.
        If Decimal.TryParse(H705.Text, Nothing) = False Then
            H705.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H705
            End If
        Else
            H705.Text = String.Format("{0:###,###,###,##0}", CDec(H705.Text))
        End If

        'H706　系統10　民 差引
        H706.Text = StrConv(H706.Text, VbStrConv.Narrow)
        ' H706 is taken as typed and only added into H709.
        If Decimal.TryParse(H706.Text, Nothing) = False Then
            H706.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H706
            End If
        Else
            H706.Text = String.Format("{0:###,###,###,##0}", CDec(H706.Text))
        End If

        'H707　系統10　住居 既
        H707.Text = StrConv(H707.Text, VbStrConv.Narrow)
        ' H707 feeds H709.
        If Decimal.TryParse(H707.Text, Nothing) = False Then
            H707.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H707
            End If
        Else
            H707.Text = String.Format("{0:###,###,###,##0}", CDec(H707.Text))
        End If

        'H1121 系統10　住居 新 
        H1121.Text = StrConv(H1121.Text, VbStrConv.Narrow)
        ' H1121 is the fifth addend of H709.
        If Decimal.TryParse(H1121.Text, Nothing) = False Then
            H1121.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H1121
            End If
        Else
            H1121.Text = String.Format("{0:###,###,###,##0}", CDec(H1121.Text))
        End If

        'H708　系統10　住居 差引
        H708.Text = StrConv(H708.Text, VbStrConv.Narrow)
        ' H708 feeds H709.
        If Decimal.TryParse(H708.Text, Nothing) = False Then
            H708.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H708
            End If
        Else
            H708.Text = String.Format("{0:###,###,###,##0}", CDec(H708.Text))
        End If

        'H1122　系統10　人員
        H1122.Text = StrConv(H1122.Text, VbStrConv.Narrow)
        ' H1122 is the last addend of H709.
        If Decimal.TryParse(H1122.Text, Nothing) = False Then
            H1122.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H1122
            End If
        Else
            H1122.Text = String.Format("{0:###,###,###,##0}", CDec(H1122.Text))
        End If

        'H724 系統11　民 既
        H724.Text = StrConv(H724.Text, VbStrConv.Narrow)
        ' H724 starts the seven fields summed into H729: H724, H725, H726, H727, H1131, H728 and
        ' H1132.
        If Decimal.TryParse(H724.Text, Nothing) = False Then
            H724.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H724
            End If
        Else
            H724.Text = String.Format("{0:###,###,###,##0}", CDec(H724.Text))
        End If

        'H725　系統11　民 新 
        H725.Text = StrConv(H725.Text, VbStrConv.Narrow)
        ' H725 feeds H729.
        If Decimal.TryParse(H725.Text, Nothing) = False Then
            H725.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H725
            End If
        Else
            H725.Text = String.Format("{0:###,###,###,##0}", CDec(H725.Text))
        End If

        'H726　系統11　民 差引
        H726.Text = StrConv(H726.Text, VbStrConv.Narrow)
        ' H726 is taken as typed and only added into H729.
        If Decimal.TryParse(H726.Text, Nothing) = False Then
            H726.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H726
            End If
        Else
            H726.Text = String.Format("{0:###,###,###,##0}", CDec(H726.Text))
        End If

        'H727　系統11　住居 既
        H727.Text = StrConv(H727.Text, VbStrConv.Narrow)
        ' H727 feeds H729.
        If Decimal.TryParse(H727.Text, Nothing) = False Then
            H727.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H727
            End If
        Else
            H727.Text = String.Format("{0:###,###,###,##0}", CDec(H727.Text))
        End If


        'H1131 系統11　住居 新 
        H1131.Text = StrConv(H1131.Text, VbStrConv.Narrow)
        ' H1131 is the fifth addend of H729.
        If Decimal.TryParse(H1131.Text, Nothing) = False Then
            H1131.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H1131
            End If
        Else
            H1131.Text = String.Format("{0:###,###,###,##0}", CDec(H1131.Text))
        End If

        'H728　系統11　住居 差引
        H728.Text = StrConv(H728.Text, VbStrConv.Narrow)
        ' H728 feeds H729.
        If Decimal.TryParse(H728.Text, Nothing) = False Then
            H728.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H728
            End If
        Else
            H728.Text = String.Format("{0:###,###,###,##0}", CDec(H728.Text))
        End If

        'H1132　系統11　人員
        H1132.Text = StrConv(H1132.Text, VbStrConv.Narrow)
        ' H1132 is the last addend of H729.
        If Decimal.TryParse(H1132.Text, Nothing) = False Then
            H1132.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H1132
            End If
        Else
            H1132.Text = String.Format("{0:###,###,###,##0}", CDec(H1132.Text))
        End If

        'H734 系統12　民 既
        H734.Text = StrConv(H734.Text, VbStrConv.Narrow)
        ' H734 starts the seven fields summed into H739: H734, H735, H736, H737, H1141, H738 and
        ' H1142.
        If Decimal.TryParse(H734.Text, Nothing) = False Then
            H734.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H734
            End If
        Else
            H734.Text = String.Format("{0:###,###,###,##0}", CDec(H734.Text))
        End If


        'H735　系統12　民 新 
        H735.Text = StrConv(H735.Text, VbStrConv.Narrow)
        ' H735 feeds H739.
        If Decimal.TryParse(H735.Text, Nothing) = False Then
            H735.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H735
            End If
        Else
            H735.Text = String.Format("{0:###,###,###,##0}", CDec(H735.Text))
        End If

        'H736　系統12　民 差引
        H736.Text = StrConv(H736.Text, VbStrConv.Narrow)
        ' H736 is taken as typed and only added into H739.
        If Decimal.TryParse(H736.Text, Nothing) = False Then
            H736.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H736
            End If
        Else
            H736.Text = String.Format("{0:###,###,###,##0}", CDec(H736.Text))
        End If

        'H737　系統12　住居 既
        H737.Text = StrConv(H737.Text, VbStrConv.Narrow)
        ' H737 feeds H739.
        If Decimal.TryParse(H737.Text, Nothing) = False Then
            H737.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H737
            End If
        Else
            H737.Text = String.Format("{0:###,###,###,##0}", CDec(H737.Text))
        End If


        'H1141 系統12　住居 新 
        H1141.Text = StrConv(H1141.Text, VbStrConv.Narrow)
        ' H1141 is the fifth addend of H739.
        If Decimal.TryParse(H1141.Text, Nothing) = False Then
            H1141.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H1141
            End If
        Else
            H1141.Text = String.Format("{0:###,###,###,##0}", CDec(H1141.Text))
        End If

        'H738　系統12　住居 差引
        H738.Text = StrConv(H738.Text, VbStrConv.Narrow)
        ' H738 feeds H739.
        If Decimal.TryParse(H738.Text, Nothing) = False Then
            H738.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H738
            End If
        Else
            H738.Text = String.Format("{0:###,###,###,##0}", CDec(H738.Text))
        End If


        'H1142　系統12　人員 
        H1142.Text = StrConv(H1142.Text, VbStrConv.Narrow)
        ' H1142 is the last addend of H739.
        If Decimal.TryParse(H1142.Text, Nothing) = False Then
            H1142.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H1142
            End If
        Else
            H1142.Text = String.Format("{0:###,###,###,##0}", CDec(H1142.Text))
        End If

        'H754 系統13　民 既
        H754.Text = StrConv(H754.Text, VbStrConv.Narrow)
        ' H754 starts the seven fields summed into H759: H754, H755, H756, H757, H1151, H738's
        ' counterpart H758 and H1152.
        If Decimal.TryParse(H754.Text, Nothing) = False Then
            H754.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H754
            End If
        Else
            H754.Text = String.Format("{0:###,###,###,##0}", CDec(H754.Text))
        End If

        'H755　系統13　民 新 
        H755.Text = StrConv(H755.Text, VbStrConv.Narrow)
        ' H755 feeds H759.
        If Decimal.TryParse(H755.Text, Nothing) = False Then
            H755.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H755
            End If
        Else
            H755.Text = String.Format("{0:###,###,###,##0}", CDec(H755.Text))
        End If

        'H756　系統13　民 差引
        H756.Text = StrConv(H756.Text, VbStrConv.Narrow)
        ' H756 is taken as typed and only added into H759.
        If Decimal.TryParse(H756.Text, Nothing) = False Then
            H756.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H756
            End If
        Else
            H756.Text = String.Format("{0:###,###,###,##0}", CDec(H756.Text))
        End If

        'H757　系統13　住居 既
        H757.Text = StrConv(H757.Text, VbStrConv.Narrow)
        ' H757 feeds H759.
        If Decimal.TryParse(H757.Text, Nothing) = False Then
            H757.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H757
            End If
        Else
            H757.Text = String.Format("{0:###,###,###,##0}", CDec(H757.Text))
        End If

        'H1151 系統13　住居 新
        H1151.Text = StrConv(H1151.Text, VbStrConv.Narrow)
        ' H1151 is the fifth addend of H759.
        If Decimal.TryParse(H1151.Text, Nothing) = False Then
            H1151.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H1151
            End If
        Else
            H1151.Text = String.Format("{0:###,###,###,##0}", CDec(H1151.Text))
        End If

        'H758　系統13　住居 差引
        H758.Text = StrConv(H758.Text, VbStrConv.Narrow)
        ' H758 feeds H759.
        If Decimal.TryParse(H758.Text, Nothing) = False Then
            H758.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H758
            End If
        Else
            H758.Text = String.Format("{0:###,###,###,##0}", CDec(H758.Text))
        End If

        'H1152　系統13　人員
        H1152.Text = StrConv(H1152.Text, VbStrConv.Narrow)
        ' H1152 is the last addend of H759 and the last field that contributes to any total.
        If Decimal.TryParse(H1152.Text, Nothing) = False Then
            H1152.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H1152
            End If
        Else
            H1152.Text = String.Format("{0:###,###,###,##0}", CDec(H1152.Text))
        End If

        'H1161 支払調書　対象センサス件数　民
        H1161.Text = StrConv(H1161.Text, VbStrConv.Narrow)
        ' H1161 is checked and formatted but is not an addend of any total below.
        If Decimal.TryParse(H1161.Text, Nothing) = False Then
            H1161.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H1161
            End If
        Else
            H1161.Text = String.Format("{0:###,###,###,##0}", CDec(H1161.Text))
        End If

        'H1171 支払調書　対象センサス件数　住居
        H1171.Text = StrConv(H1171.Text, VbStrConv.Narrow)
        ' H1171 is the last field checked, so it becomes the focus target only when every earlier
        ' field parsed. It is not part of any total.
        If Decimal.TryParse(H1171.Text, Nothing) = False Then
            H1171.Text = CStr(0)
            If WInputOK = False Then
                WInputOK = True
                WObj = H1171
            End If
        Else
            H1171.Text = String.Format("{0:###,###,###,##0}", CDec(H1171.Text))
        End If

        'H098備品購入費（最下段の件数の計 追加)
        H098.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H091.Text) + Decimal.Parse(H092.Text) + Decimal.Parse(H094.Text) + Decimal.Parse(H095.Text) + Decimal.Parse(H1061.Text) + Decimal.Parse(H096.Text) + Decimal.Parse(H1062.Text))
        'H118設置移設（最下段の件数の計 追加)
        H118.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H111.Text) + Decimal.Parse(H112.Text) + Decimal.Parse(H114.Text) + Decimal.Parse(H115.Text) + Decimal.Parse(H1071.Text) + Decimal.Parse(H116.Text) + Decimal.Parse(H1072.Text))
        'H1088撤去（最下段の件数の計 追加)
        H1088.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H1081.Text) + Decimal.Parse(H1082.Text) + Decimal.Parse(H1083.Text) + Decimal.Parse(H1084.Text) + Decimal.Parse(H1085.Text) + Decimal.Parse(H1086.Text) + Decimal.Parse(H1087.Text))
        'H1098参考（最下段の件数の計 追加)
        H1098.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H1091.Text) + Decimal.Parse(H1092.Text) + Decimal.Parse(H1093.Text) + Decimal.Parse(H1094.Text) + Decimal.Parse(H1095.Text) + Decimal.Parse(H1096.Text) + Decimal.Parse(H1097.Text))
        'H679系統　⑧ 民（最下段の件数の計 追加)
        H679.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H674.Text) + Decimal.Parse(H675.Text) + Decimal.Parse(H676.Text) + Decimal.Parse(H677.Text) + Decimal.Parse(H1101.Text) + Decimal.Parse(H678.Text) + Decimal.Parse(H1102.Text))
        'H699系統　⑨（最下段の件数の計 追加)
        H699.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H694.Text) + Decimal.Parse(H695.Text) + Decimal.Parse(H696.Text) + Decimal.Parse(H697.Text) + Decimal.Parse(H1111.Text) + Decimal.Parse(H698.Text) + Decimal.Parse(H1112.Text))
        'H709系統　⑩（最下段の件数の計 追加)
        H709.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H704.Text) + Decimal.Parse(H705.Text) + Decimal.Parse(H706.Text) + Decimal.Parse(H707.Text) + Decimal.Parse(H1121.Text) + Decimal.Parse(H708.Text) + Decimal.Parse(H1122.Text))
        'H729系統　⑪（最下段の件数の計 追加)
        H729.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H724.Text) + Decimal.Parse(H725.Text) + Decimal.Parse(H726.Text) + Decimal.Parse(H727.Text) + Decimal.Parse(H1131.Text) + Decimal.Parse(H728.Text) + Decimal.Parse(H1132.Text))
        'H739系統　⑫（最下段の件数の計 追加)
        H739.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H734.Text) + Decimal.Parse(H735.Text) + Decimal.Parse(H736.Text) + Decimal.Parse(H737.Text) + Decimal.Parse(H1141.Text) + Decimal.Parse(H738.Text) + Decimal.Parse(H1142.Text))
        'H759系統　⑬（最下段の件数の計 追加)
        H759.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(H754.Text) + Decimal.Parse(H755.Text) + Decimal.Parse(H756.Text) + Decimal.Parse(H757.Text) + Decimal.Parse(H1151.Text) + Decimal.Parse(H758.Text) + Decimal.Parse(H1152.Text))

        'WInputOK=Trueの場合、入力エラー
        If WInputOK = True Then
            ' The ten totals above are filled before this test, so even on an error the page
            ' returns with each failing field shown as 0 and each total recomputed using those
            ' zeros. JMsgBox is called with a heading string and a message string.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' Focus goes to the earliest failing field in the order the checks ran, which follows
            ' the code order, not necessarily the layout of the page.
            WObj.Focus()
            ' The return value was already set to False at the start. It is assigned again here so
            ' the error path states its result explicitly before leaving.
            Gamen_Check = False
            ' Leaving here skips the final True assignment, so the caller gets False whenever any
            ' field failed, even though every field has still been narrowed, formatted and
            ' totalled.
            Exit Function
        End If

        '画面入力チェック戻り値
        Gamen_Check = True
    End Function


End Class
