' Checks and tidies the numeric entry boxes of a Japanese assessment-amount form, then recomputes
' its derived difference, column and grand-total boxes. Each input box is narrowed to half-width
' characters and parsed as a Decimal. It is then written back as comma-grouped whole-number text,
' or reset to 0 when it cannot be parsed, and the first failing box is remembered for focus. The
' subtotal section re-reads that rewritten text, so it depends on the checks running first and on
' its own lines running top to bottom, because later totals parse boxes filled by earlier lines.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Microsoft.AspNet.FriendlyUrls
Imports System.Data.Common
Imports System.Web.UI.WebControls

Partial Public Class GF0画61
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Returns True when every numeric box parsed and False otherwise. In both cases the boxes and
    ''' subtotals have already been rewritten, so a failing call still changes what the user sees.
    ''' The checking phase never throws on bad input because it uses TryParse. The subtotal phase
    ''' uses Decimal.Parse and relies on every box it reads holding parseable text by then.
    ''' </summary>
    Private Function Gamen_Check() As Boolean

        ' Set by the first box that fails to parse and never reset, so it stays True for the rest
        ' of the method and selects the False return at the end.
        Dim Is_Err As Boolean = False
        ' Holds only the first failing box, because later failures skip the assignment once Is_Err
        ' is True. It is Nothing exactly when Is_Err is False, which is what lets the Focus call
        ' at the end run without a null check.
        Dim Is_Focus As TextBox = Nothing

#Region "データチェック"

#Region "マスタチェック"

#End Region

#Region "トラン"

        '賦課金調定額　　　合計
        F01.Text = StrConv(F01.Text, vbNarrow)
        ' The line above has already narrowed full-width input, e.g. １２３ to 123, so full-width
        ' digits pass. TryParse with the default number style and current culture accepts
        ' surrounding spaces, a leading sign, a decimal point and group separators, so a value
        ' already shown as 1,234,567 from an earlier postback parses again. An empty box fails, so
        ' a blank entry is treated as an error, not as zero. The parsed value is discarded;
        ' Nothing only fills the ByRef argument.
        If (Decimal.TryParse(F01.Text, Nothing) = False) Then
            ' The integer 0 becomes the text "0" by implicit conversion, so a failed box is reset
            ' rather than left as typed. This is what lets the subtotal section below call
            ' Decimal.Parse on it without throwing.
            F01.Text = 0
            ' Only the first failure is recorded, so the order of these blocks decides which box
            ' receives focus; reordering them changes which field the user is sent back to.
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F01
            End If
        Else
            ' Re-reads the narrowed text with CDec and writes it back grouped in threes with no
            ' decimals. For example, 1234567 becomes 1,234,567 and 1234.6 is rounded to 1,235. The
            ' final 0 placeholder keeps a zero visible as 0 instead of an empty box, and negatives
            ' keep their sign, e.g. -5000 becomes -5,000.
            F01.Text = String.Format("{0:###,###,##0}", CDec(F01.Text))
        End If
        '賦課金調定額　　　一般
        F02.Text = StrConv(F02.Text, vbNarrow)
        ' Same steps as the total box above. The 一般, 退職 and 介護 boxes of each row differ from the
        ' 合計 box only in the longer pattern used when writing them back.
        If (Decimal.TryParse(F02.Text, Nothing) = False) Then
            F02.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F02
            End If
        Else
            ' This pattern has one more #-group than the 合計 boxes. A .NET custom format still
            ' prints every integer digit whatever the number of # placeholders, so both patterns
            ' give the same text; 1234567890 prints as 1,234,567,890 with either.
            F02.Text = String.Format("{0:###,###,###,##0}", CDec(F02.Text))
        End If
        '賦課金調定額　　　退職
        F03.Text = StrConv(F03.Text, vbNarrow)
        ' The 退職 value checked here is later subtracted from 一般 together with 介護 to give F04, so a
        ' failed entry counts as 0 in that difference.
        If (Decimal.TryParse(F03.Text, Nothing) = False) Then
            F03.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F03
            End If
        Else
            F03.Text = String.Format("{0:###,###,###,##0}", CDec(F03.Text))
        End If
        '賦課金調定額　　　介護
        F06.Text = StrConv(F06.Text, vbNarrow)
        ' Last input of the first row. After this block F02, F03 and F06 all hold parseable text,
        ' which is the precondition for reading them in F04, F26, F27 and F30.
        If (Decimal.TryParse(F06.Text, Nothing) = False) Then
            F06.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F06
            End If
        Else
            F06.Text = String.Format("{0:###,###,###,##0}", CDec(F06.Text))
        End If
        '賦課金調定額　（へき地療養費を除く）　　　合計
        F211.Text = StrConv(F211.Text, vbNarrow)
        ' The へき地療養費を除く row is checked the same way. Of its boxes, F212, F213 and F216 feed the
        ' derived F214 further down, and F211 is only normalised.
        If (Decimal.TryParse(F211.Text, Nothing) = False) Then
            F211.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F211
            End If
        Else
            F211.Text = String.Format("{0:###,###,##0}", CDec(F211.Text))
        End If
        '賦課金調定額　（へき地療養費を除く）　　　一般
        F212.Text = StrConv(F212.Text, vbNarrow)
        If (Decimal.TryParse(F212.Text, Nothing) = False) Then
            F212.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F212
            End If
        Else
            F212.Text = String.Format("{0:###,###,###,##0}", CDec(F212.Text))
        End If
        '賦課金調定額　（へき地療養費を除く）　　　退職
        F213.Text = StrConv(F213.Text, vbNarrow)
        If (Decimal.TryParse(F213.Text, Nothing) = False) Then
            F213.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F213
            End If
        Else
            F213.Text = String.Format("{0:###,###,###,##0}", CDec(F213.Text))
        End If
        '賦課金調定額　（へき地療養費を除く）　　　介護
        F216.Text = StrConv(F216.Text, vbNarrow)
        If (Decimal.TryParse(F216.Text, Nothing) = False) Then
            F216.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F216
            End If
        Else
            F216.Text = String.Format("{0:###,###,###,##0}", CDec(F216.Text))
        End If
        '還付充当金額　　　合計
        F109.Text = StrConv(F109.Text, vbNarrow)
        ' The 還付充当金額 row has 合計, 退職 and 介護 input boxes but no 一般 input. That is why its derived
        ' F111 starts from Decimal.Zero instead of a parsed 一般 value.
        If (Decimal.TryParse(F109.Text, Nothing) = False) Then
            F109.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F109
            End If
        Else
            F109.Text = String.Format("{0:###,###,##0}", CDec(F109.Text))
        End If
        '還付充当金額　　　退職
        F110.Text = StrConv(F110.Text, vbNarrow)
        ' F110 is read twice below: once in the F111 difference and once in the 退職 grand total
        ' F27.
        If (Decimal.TryParse(F110.Text, Nothing) = False) Then
            F110.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F110
            End If
        Else
            F110.Text = String.Format("{0:###,###,###,##0}", CDec(F110.Text))
        End If
        '還付充当金額　　　介護
        F113.Text = StrConv(F113.Text, vbNarrow)
        If (Decimal.TryParse(F113.Text, Nothing) = False) Then
            F113.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F113
            End If
        Else
            F113.Text = String.Format("{0:###,###,###,##0}", CDec(F113.Text))
        End If
        '賦課・賦課調定額　Ａ　　　合計
        F07.Text = StrConv(F07.Text, vbNarrow)
        ' Groups Ａ to Ｅ of 賦課・賦課調定額 share one layout: a 合計 box, then 一般, 退職 and 介護 boxes. The
        ' subtotal section gives each group a derived box computed as 一般 minus 退職 minus 介護 (F10,
        ' F543, F548, F553, F558).
        If (Decimal.TryParse(F07.Text, Nothing) = False) Then
            F07.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F07
            End If
        Else
            F07.Text = String.Format("{0:###,###,##0}", CDec(F07.Text))
        End If
        '賦課・賦課調定額　Ａ　　　一般
        F08.Text = StrConv(F08.Text, vbNarrow)
        ' F08 is read twice below: in the group Ａ difference F10 and in the 一般 column sum F20.
        If (Decimal.TryParse(F08.Text, Nothing) = False) Then
            F08.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F08
            End If
        Else
            F08.Text = String.Format("{0:###,###,###,##0}", CDec(F08.Text))
        End If
        '賦課・賦課調定額　Ａ　　　退職
        F09.Text = StrConv(F09.Text, vbNarrow)
        If (Decimal.TryParse(F09.Text, Nothing) = False) Then
            F09.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F09
            End If
        Else
            F09.Text = String.Format("{0:###,###,###,##0}", CDec(F09.Text))
        End If
        '賦課・賦課調定額　Ａ　　　介護
        F12.Text = StrConv(F12.Text, vbNarrow)
        ' F12 is read by the group Ａ difference F10 and by the 介護 column sum F24.
        If (Decimal.TryParse(F12.Text, Nothing) = False) Then
            F12.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F12
            End If
        Else
            F12.Text = String.Format("{0:###,###,###,##0}", CDec(F12.Text))
        End If
        '賦課・賦課調定額　Ｂ　　　合計
        F540.Text = StrConv(F540.Text, vbNarrow)
        ' Group Ｂ covers F540 to F544. F543 is not checked here because it is computed in the
        ' subtotal section rather than entered.
        If (Decimal.TryParse(F540.Text, Nothing) = False) Then
            F540.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F540
            End If
        Else
            F540.Text = String.Format("{0:###,###,##0}", CDec(F540.Text))
        End If
        '賦課・賦課調定額　Ｂ　　　一般
        F541.Text = StrConv(F541.Text, vbNarrow)
        If (Decimal.TryParse(F541.Text, Nothing) = False) Then
            F541.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F541
            End If
        Else
            F541.Text = String.Format("{0:###,###,###,##0}", CDec(F541.Text))
        End If
        '賦課・賦課調定額　Ｂ　　　退職
        F542.Text = StrConv(F542.Text, vbNarrow)
        If (Decimal.TryParse(F542.Text, Nothing) = False) Then
            F542.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F542
            End If
        Else
            F542.Text = String.Format("{0:###,###,###,##0}", CDec(F542.Text))
        End If
        '賦課・賦課調定額　Ｂ　　　介護
        F544.Text = StrConv(F544.Text, vbNarrow)
        If (Decimal.TryParse(F544.Text, Nothing) = False) Then
            F544.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F544
            End If
        Else
            F544.Text = String.Format("{0:###,###,###,##0}", CDec(F544.Text))
        End If
        '賦課・賦課調定額　Ｃ　　　合計
        F545.Text = StrConv(F545.Text, vbNarrow)
        ' Group Ｃ. Its 合計 F545 joins the other groups' 合計 boxes in the column sum F19.
        If (Decimal.TryParse(F545.Text, Nothing) = False) Then
            F545.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F545
            End If
        Else
            F545.Text = String.Format("{0:###,###,##0}", CDec(F545.Text))
        End If
        '賦課・賦課調定額　Ｃ　　　一般
        F546.Text = StrConv(F546.Text, vbNarrow)
        If (Decimal.TryParse(F546.Text, Nothing) = False) Then
            F546.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F546
            End If
        Else
            F546.Text = String.Format("{0:###,###,###,##0}", CDec(F546.Text))
        End If
        '賦課・賦課調定額　Ｃ　　　退職
        F547.Text = StrConv(F547.Text, vbNarrow)
        If (Decimal.TryParse(F547.Text, Nothing) = False) Then
            F547.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F547
            End If
        Else
            F547.Text = String.Format("{0:###,###,###,##0}", CDec(F547.Text))
        End If
        '賦課・賦課調定額　Ｃ　　　介護
        F549.Text = StrConv(F549.Text, vbNarrow)
        If (Decimal.TryParse(F549.Text, Nothing) = False) Then
            F549.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F549
            End If
        Else
            F549.Text = String.Format("{0:###,###,###,##0}", CDec(F549.Text))
        End If
        '賦課・賦課調定額　Ｄ　　　合計
        F550.Text = StrConv(F550.Text, vbNarrow)
        ' Group Ｄ covers F550 to F554, with F553 as its computed difference box.
        If (Decimal.TryParse(F550.Text, Nothing) = False) Then
            F550.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F550
            End If
        Else
            F550.Text = String.Format("{0:###,###,##0}", CDec(F550.Text))
        End If
        '賦課・賦課調定額　Ｄ　　　一般
        F551.Text = StrConv(F551.Text, vbNarrow)
        If (Decimal.TryParse(F551.Text, Nothing) = False) Then
            F551.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F551
            End If
        Else
            F551.Text = String.Format("{0:###,###,###,##0}", CDec(F551.Text))
        End If
        '賦課・賦課調定額　Ｄ　　　退職
        F552.Text = StrConv(F552.Text, vbNarrow)
        If (Decimal.TryParse(F552.Text, Nothing) = False) Then
            F552.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F552
            End If
        Else
            F552.Text = String.Format("{0:###,###,###,##0}", CDec(F552.Text))
        End If
        '賦課・賦課調定額　Ｄ　　　介護
        F554.Text = StrConv(F554.Text, vbNarrow)
        If (Decimal.TryParse(F554.Text, Nothing) = False) Then
            F554.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F554
            End If
        Else
            F554.Text = String.Format("{0:###,###,###,##0}", CDec(F554.Text))
        End If
        '賦課・賦課調定額　Ｅ　　　合計
        F555.Text = StrConv(F555.Text, vbNarrow)
        ' Group Ｅ is the last lettered group of this row. It follows the same pattern with F555 to
        ' F559, and F558 is computed.
        If (Decimal.TryParse(F555.Text, Nothing) = False) Then
            F555.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F555
            End If
        Else
            F555.Text = String.Format("{0:###,###,##0}", CDec(F555.Text))
        End If
        '賦課・賦課調定額　Ｅ　　　一般
        F556.Text = StrConv(F556.Text, vbNarrow)
        If (Decimal.TryParse(F556.Text, Nothing) = False) Then
            F556.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F556
            End If
        Else
            F556.Text = String.Format("{0:###,###,###,##0}", CDec(F556.Text))
        End If
        '賦課・賦課調定額　Ｅ　　　退職
        F557.Text = StrConv(F557.Text, vbNarrow)
        If (Decimal.TryParse(F557.Text, Nothing) = False) Then
            F557.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F557
            End If
        Else
            F557.Text = String.Format("{0:###,###,###,##0}", CDec(F557.Text))
        End If
        '賦課・賦課調定額　Ｅ　　　介護
        F559.Text = StrConv(F559.Text, vbNarrow)
        If (Decimal.TryParse(F559.Text, Nothing) = False) Then
            F559.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F559
            End If
        Else
            F559.Text = String.Format("{0:###,###,###,##0}", CDec(F559.Text))
        End If
        '退職被保険者等に係る所得割額　　　合計
        F13.Text = StrConv(F13.Text, vbNarrow)
        ' The 退職被保険者等に係る所得割額 row is folded into the same column sums as groups Ａ to Ｅ. F13, F14,
        ' F15 and F18 are added into F19, F20, F21 and F24, and its difference F16 is added into
        ' F22.
        If (Decimal.TryParse(F13.Text, Nothing) = False) Then
            F13.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F13
            End If
        Else
            F13.Text = String.Format("{0:###,###,##0}", CDec(F13.Text))
        End If
        '退職被保険者等に係る所得割額　　　一般
        F14.Text = StrConv(F14.Text, vbNarrow)
        ' F14 is both a term of the row's own difference F16 and a direct term of the 一般 column
        ' sum F20.
        If (Decimal.TryParse(F14.Text, Nothing) = False) Then
            F14.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F14
            End If
        Else
            F14.Text = String.Format("{0:###,###,###,##0}", CDec(F14.Text))
        End If
        '退職被保険者等に係る所得割額　　　退職
        F15.Text = StrConv(F15.Text, vbNarrow)
        If (Decimal.TryParse(F15.Text, Nothing) = False) Then
            F15.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F15
            End If
        Else
            F15.Text = String.Format("{0:###,###,###,##0}", CDec(F15.Text))
        End If
        '退職被保険者等に係る所得割額　　　介護
        F18.Text = StrConv(F18.Text, vbNarrow)
        If (Decimal.TryParse(F18.Text, Nothing) = False) Then
            F18.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F18
            End If
        Else
            F18.Text = String.Format("{0:###,###,###,##0}", CDec(F18.Text))
        End If
        '法定軽減額に係る所得割額（全体）　　　合計
        F176.Text = StrConv(F176.Text, vbNarrow)
        ' The 法定軽減額に係る所得割額 row feeds only its own derived box F179 in the subtotal section.
        If (Decimal.TryParse(F176.Text, Nothing) = False) Then
            F176.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F176
            End If
        Else
            F176.Text = String.Format("{0:###,###,##0}", CDec(F176.Text))
        End If
        '法定軽減額に係る所得割額（全体）　　　一般
        F177.Text = StrConv(F177.Text, vbNarrow)
        If (Decimal.TryParse(F177.Text, Nothing) = False) Then
            F177.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F177
            End If
        Else
            F177.Text = String.Format("{0:###,###,###,##0}", CDec(F177.Text))
        End If
        '法定軽減額に係る所得割額（全体）　　　退職
        F178.Text = StrConv(F178.Text, vbNarrow)
        If (Decimal.TryParse(F178.Text, Nothing) = False) Then
            F178.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F178
            End If
        Else
            F178.Text = String.Format("{0:###,###,###,##0}", CDec(F178.Text))
        End If
        '法定軽減額に係る所得割額（全体）　　　介護
        F182.Text = StrConv(F182.Text, vbNarrow)
        If (Decimal.TryParse(F182.Text, Nothing) = False) Then
            F182.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F182
            End If
        Else
            F182.Text = String.Format("{0:###,###,###,##0}", CDec(F182.Text))
        End If
        '賦課・賦課調定額（へき地療養費分）　　　合計
        F114.Text = StrConv(F114.Text, vbNarrow)
        ' The へき地療養費分 row enters the grand totals: F114 into F25, F115 into F26, F116 into F27 and
        ' F119 into F30, while its difference F117 goes into F28.
        If (Decimal.TryParse(F114.Text, Nothing) = False) Then
            F114.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F114
            End If
        Else
            F114.Text = String.Format("{0:###,###,##0}", CDec(F114.Text))
        End If
        '賦課・賦課調定額（へき地療養費分）　　　一般
        F115.Text = StrConv(F115.Text, vbNarrow)
        ' F115 is read by both F117 and the 一般 grand total F26, so a failed entry here is counted
        ' as 0 in both.
        If (Decimal.TryParse(F115.Text, Nothing) = False) Then
            F115.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F115
            End If
        Else
            F115.Text = String.Format("{0:###,###,###,##0}", CDec(F115.Text))
        End If
        '賦課・賦課調定額（へき地療養費分）　　　退職
        F116.Text = StrConv(F116.Text, vbNarrow)
        If (Decimal.TryParse(F116.Text, Nothing) = False) Then
            F116.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F116
            End If
        Else
            F116.Text = String.Format("{0:###,###,###,##0}", CDec(F116.Text))
        End If
        '賦課・賦課調定額（へき地療養費分）　　　介護
        F119.Text = StrConv(F119.Text, vbNarrow)
        If (Decimal.TryParse(F119.Text, Nothing) = False) Then
            F119.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F119
            End If
        Else
            F119.Text = String.Format("{0:###,###,###,##0}", CDec(F119.Text))
        End If
        '軽減額　Ａ　　　合計
        F325.Text = StrConv(F325.Text, vbNarrow)
        ' The 軽減額 groups Ａ to Ｆ start here. Each has 合計, 一般, 退職 and 介護 boxes, except Ｃ, which has
        ' no 一般 box. Each group's difference box is computed below as 一般 minus 退職 minus 介護.
        If (Decimal.TryParse(F325.Text, Nothing) = False) Then
            F325.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F325
            End If
        Else
            F325.Text = String.Format("{0:###,###,##0}", CDec(F325.Text))
        End If
        '軽減額　Ａ　　　一般
        F326.Text = StrConv(F326.Text, vbNarrow)
        If (Decimal.TryParse(F326.Text, Nothing) = False) Then
            F326.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F326
            End If
        Else
            F326.Text = String.Format("{0:###,###,###,##0}", CDec(F326.Text))
        End If
        '軽減額　Ａ　　　退職
        F327.Text = StrConv(F327.Text, vbNarrow)
        If (Decimal.TryParse(F327.Text, Nothing) = False) Then
            F327.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F327
            End If
        Else
            F327.Text = String.Format("{0:###,###,###,##0}", CDec(F327.Text))
        End If
        '軽減額　Ａ　　　介護
        F330.Text = StrConv(F330.Text, vbNarrow)
        If (Decimal.TryParse(F330.Text, Nothing) = False) Then
            F330.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F330
            End If
        Else
            F330.Text = String.Format("{0:###,###,###,##0}", CDec(F330.Text))
        End If
        '軽減額　Ｂ　　　合計
        F331.Text = StrConv(F331.Text, vbNarrow)
        If (Decimal.TryParse(F331.Text, Nothing) = False) Then
            F331.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F331
            End If
        Else
            F331.Text = String.Format("{0:###,###,##0}", CDec(F331.Text))
        End If
        '軽減額　Ｂ　　　一般
        F332.Text = StrConv(F332.Text, vbNarrow)
        If (Decimal.TryParse(F332.Text, Nothing) = False) Then
            F332.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F332
            End If
        Else
            F332.Text = String.Format("{0:###,###,###,##0}", CDec(F332.Text))
        End If
        '軽減額　Ｂ　　　退職
        F333.Text = StrConv(F333.Text, vbNarrow)
        If (Decimal.TryParse(F333.Text, Nothing) = False) Then
            F333.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F333
            End If
        Else
            F333.Text = String.Format("{0:###,###,###,##0}", CDec(F333.Text))
        End If
        '軽減額　Ｂ　　　介護
        F336.Text = StrConv(F336.Text, vbNarrow)
        If (Decimal.TryParse(F336.Text, Nothing) = False) Then
            F336.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F336
            End If
        Else
            F336.Text = String.Format("{0:###,###,###,##0}", CDec(F336.Text))
        End If
        '軽減額　Ｃ　　　合計
        F337.Text = StrConv(F337.Text, vbNarrow)
        If (Decimal.TryParse(F337.Text, Nothing) = False) Then
            F337.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F337
            End If
        Else
            F337.Text = String.Format("{0:###,###,##0}", CDec(F337.Text))
        End If
        '軽減額　Ｃ　　　退職
        F338.Text = StrConv(F338.Text, vbNarrow)
        ' Group Ｃ goes from its 合計 F337 straight to 退職 F338. With no 一般 box, its difference F339
        ' is computed from Decimal.Zero, like F111.
        If (Decimal.TryParse(F338.Text, Nothing) = False) Then
            F338.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F338
            End If
        Else
            F338.Text = String.Format("{0:###,###,###,##0}", CDec(F338.Text))
        End If
        '軽減額　Ｃ　　　介護
        F341.Text = StrConv(F341.Text, vbNarrow)
        If (Decimal.TryParse(F341.Text, Nothing) = False) Then
            F341.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F341
            End If
        Else
            F341.Text = String.Format("{0:###,###,###,##0}", CDec(F341.Text))
        End If
        '軽減額　Ｄ　　　合計
        F354.Text = StrConv(F354.Text, vbNarrow)
        ' Group Ｄ (F354 to F359) supplies a term to each of F372, F373, F374, F375 and F377.
        If (Decimal.TryParse(F354.Text, Nothing) = False) Then
            F354.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F354
            End If
        Else
            F354.Text = String.Format("{0:###,###,##0}", CDec(F354.Text))
        End If
        '軽減額　Ｄ　　　一般
        F355.Text = StrConv(F355.Text, vbNarrow)
        If (Decimal.TryParse(F355.Text, Nothing) = False) Then
            F355.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F355
            End If
        Else
            F355.Text = String.Format("{0:###,###,###,##0}", CDec(F355.Text))
        End If
        '軽減額　Ｄ　　　退職
        F356.Text = StrConv(F356.Text, vbNarrow)
        If (Decimal.TryParse(F356.Text, Nothing) = False) Then
            F356.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F356
            End If
        Else
            F356.Text = String.Format("{0:###,###,###,##0}", CDec(F356.Text))
        End If
        '軽減額　Ｄ　　　介護
        F359.Text = StrConv(F359.Text, vbNarrow)
        If (Decimal.TryParse(F359.Text, Nothing) = False) Then
            F359.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F359
            End If
        Else
            F359.Text = String.Format("{0:###,###,###,##0}", CDec(F359.Text))
        End If
        '軽減額　Ｅ　　　合計
        F360.Text = StrConv(F360.Text, vbNarrow)
        ' Group Ｅ (F360 to F365) is checked like the others; its difference box is F363.
        If (Decimal.TryParse(F360.Text, Nothing) = False) Then
            F360.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F360
            End If
        Else
            F360.Text = String.Format("{0:###,###,##0}", CDec(F360.Text))
        End If
        '軽減額　Ｅ　　　一般
        F361.Text = StrConv(F361.Text, vbNarrow)
        If (Decimal.TryParse(F361.Text, Nothing) = False) Then
            F361.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F361
            End If
        Else
            F361.Text = String.Format("{0:###,###,###,##0}", CDec(F361.Text))
        End If
        '軽減額　Ｅ　　　退職
        F362.Text = StrConv(F362.Text, vbNarrow)
        If (Decimal.TryParse(F362.Text, Nothing) = False) Then
            F362.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F362
            End If
        Else
            F362.Text = String.Format("{0:###,###,###,##0}", CDec(F362.Text))
        End If
        '軽減額　Ｅ　　　介護
        F365.Text = StrConv(F365.Text, vbNarrow)
        If (Decimal.TryParse(F365.Text, Nothing) = False) Then
            F365.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F365
            End If
        Else
            F365.Text = String.Format("{0:###,###,###,##0}", CDec(F365.Text))
        End If
        '軽減額　Ｆ　　　合計
        F366.Text = StrConv(F366.Text, vbNarrow)
        ' Group Ｆ (F366 to F371) supplies the last term of each of F372, F373, F374, F375 and
        ' F377.
        If (Decimal.TryParse(F366.Text, Nothing) = False) Then
            F366.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F366
            End If
        Else
            F366.Text = String.Format("{0:###,###,##0}", CDec(F366.Text))
        End If
        '軽減額　Ｆ　　　一般
        F367.Text = StrConv(F367.Text, vbNarrow)
        If (Decimal.TryParse(F367.Text, Nothing) = False) Then
            F367.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F367
            End If
        Else
            F367.Text = String.Format("{0:###,###,###,##0}", CDec(F367.Text))
        End If
        '軽減額　Ｆ　　　退職
        F368.Text = StrConv(F368.Text, vbNarrow)
        If (Decimal.TryParse(F368.Text, Nothing) = False) Then
            F368.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F368
            End If
        Else
            F368.Text = String.Format("{0:###,###,###,##0}", CDec(F368.Text))
        End If
        '軽減額　Ｆ　　　介護
        F371.Text = StrConv(F371.Text, vbNarrow)
        If (Decimal.TryParse(F371.Text, Nothing) = False) Then
            F371.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F371
            End If
        Else
            F371.Text = String.Format("{0:###,###,###,##0}", CDec(F371.Text))
        End If
        '軽減額既判定分　　　一般被保険者でない者等　　　一般
        F31.Text = StrConv(F31.Text, vbNarrow)
        ' The 軽減額既判定分 categories have no 合計 input or difference box. Each category's boxes are
        ' summed directly into one total: F36, F48, F455 or F467.
        If (Decimal.TryParse(F31.Text, Nothing) = False) Then
            F31.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F31
            End If
        Else
            F31.Text = String.Format("{0:###,###,###,##0}", CDec(F31.Text))
        End If
        '軽減額既判定分　　　一般被保険者でない者等　　　退職
        F32.Text = StrConv(F32.Text, vbNarrow)
        If (Decimal.TryParse(F32.Text, Nothing) = False) Then
            F32.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F32
            End If
        Else
            F32.Text = String.Format("{0:###,###,###,##0}", CDec(F32.Text))
        End If
        '軽減額既判定分　　　一般被保険者でない者等　　　介護
        F33.Text = StrConv(F33.Text, vbNarrow)
        If (Decimal.TryParse(F33.Text, Nothing) = False) Then
            F33.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F33
            End If
        Else
            F33.Text = String.Format("{0:###,###,###,##0}", CDec(F33.Text))
        End If
        '軽減額既判定分　　　一般被保険者でない者等　　　子ども
        F34.Text = StrConv(F34.Text, vbNarrow)
        If (Decimal.TryParse(F34.Text, Nothing) = False) Then
            F34.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F34
            End If
        Else
            F34.Text = String.Format("{0:###,###,###,##0}", CDec(F34.Text))
        End If
        '軽減額既判定分　　　一般被保険者でない者等　　　一般（一般被保険者でない者等以外）
        F560.Text = StrConv(F560.Text, vbNarrow)
        ' F560 and F35 carry the same label but are separate inputs, and both are added into F36.
        If (Decimal.TryParse(F560.Text, Nothing) = False) Then
            F560.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F560
            End If
        Else
            F560.Text = String.Format("{0:###,###,###,##0}", CDec(F560.Text))
        End If
        '軽減額既判定分　　　一般被保険者でない者等　　　一般（一般被保険者でない者等以外）
        F35.Text = StrConv(F35.Text, vbNarrow)
        If (Decimal.TryParse(F35.Text, Nothing) = False) Then
            F35.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F35
            End If
        Else
            F35.Text = String.Format("{0:###,###,###,##0}", CDec(F35.Text))
        End If
        '軽減額既判定分　　　一般被保険者でない者等　　　2割
        F561.Text = StrConv(F561.Text, vbNarrow)
        ' F561 is the last term added into F36.
        If (Decimal.TryParse(F561.Text, Nothing) = False) Then
            F561.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F561
            End If
        Else
            F561.Text = String.Format("{0:###,###,###,##0}", CDec(F561.Text))
        End If
        '軽減額既判定分　　　一般被保険者でない者等　　　5割
        F562.Text = StrConv(F562.Text, vbNarrow)
        If (Decimal.TryParse(F562.Text, Nothing) = False) Then
            F562.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F562
            End If
        Else
            F562.Text = String.Format("{0:###,###,###,##0}", CDec(F562.Text))
        End If
        '軽減額既判定分　　　出産被保険者でない者等　　　一般
        F43.Text = StrConv(F43.Text, vbNarrow)
        ' The 出産被保険者でない者等 category repeats the first category's layout with F43 to F47 and F563 to
        ' F565; its sum box is F48.
        If (Decimal.TryParse(F43.Text, Nothing) = False) Then
            F43.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F43
            End If
        Else
            F43.Text = String.Format("{0:###,###,###,##0}", CDec(F43.Text))
        End If
        '軽減額既判定分　　　出産被保険者でない者等　　　退職
        F44.Text = StrConv(F44.Text, vbNarrow)
        If (Decimal.TryParse(F44.Text, Nothing) = False) Then
            F44.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F44
            End If
        Else
            F44.Text = String.Format("{0:###,###,###,##0}", CDec(F44.Text))
        End If
        '軽減額既判定分　　　出産被保険者でない者等　　　介護
        F45.Text = StrConv(F45.Text, vbNarrow)
        If (Decimal.TryParse(F45.Text, Nothing) = False) Then
            F45.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F45
            End If
        Else
            F45.Text = String.Format("{0:###,###,###,##0}", CDec(F45.Text))
        End If
        '軽減額既判定分　　　出産被保険者でない者等　　　子ども
        F46.Text = StrConv(F46.Text, vbNarrow)
        If (Decimal.TryParse(F46.Text, Nothing) = False) Then
            F46.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F46
            End If
        Else
            F46.Text = String.Format("{0:###,###,###,##0}", CDec(F46.Text))
        End If
        '軽減額既判定分　　　出産被保険者でない者等　　　一般（一般被保険者でない者等以外）
        F563.Text = StrConv(F563.Text, vbNarrow)
        If (Decimal.TryParse(F563.Text, Nothing) = False) Then
            F563.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F563
            End If
        Else
            F563.Text = String.Format("{0:###,###,###,##0}", CDec(F563.Text))
        End If
        '軽減額既判定分　　　出産被保険者でない者等　　　一般（一般被保険者でない者等以外）
        F47.Text = StrConv(F47.Text, vbNarrow)
        If (Decimal.TryParse(F47.Text, Nothing) = False) Then
            F47.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F47
            End If
        Else
            F47.Text = String.Format("{0:###,###,###,##0}", CDec(F47.Text))
        End If
        '軽減額既判定分　　　出産被保険者でない者等　　　2割
        F564.Text = StrConv(F564.Text, vbNarrow)
        If (Decimal.TryParse(F564.Text, Nothing) = False) Then
            F564.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F564
            End If
        Else
            F564.Text = String.Format("{0:###,###,###,##0}", CDec(F564.Text))
        End If
        '軽減額既判定分　　　出産被保険者でない者等　　　5割
        F565.Text = StrConv(F565.Text, vbNarrow)
        If (Decimal.TryParse(F565.Text, Nothing) = False) Then
            F565.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F565
            End If
        Else
            F565.Text = String.Format("{0:###,###,###,##0}", CDec(F565.Text))
        End If
        '軽減額既判定分　　　一般被保険者　　　一般
        F450.Text = StrConv(F450.Text, vbNarrow)
        ' The 一般被保険者 category uses F450 to F454 together with F566 and F567, which are the terms
        ' of F455.
        If (Decimal.TryParse(F450.Text, Nothing) = False) Then
            F450.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F450
            End If
        Else
            F450.Text = String.Format("{0:###,###,###,##0}", CDec(F450.Text))
        End If
        '軽減額既判定分　　　一般被保険者　　　退職
        F451.Text = StrConv(F451.Text, vbNarrow)
        If (Decimal.TryParse(F451.Text, Nothing) = False) Then
            F451.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F451
            End If
        Else
            F451.Text = String.Format("{0:###,###,###,##0}", CDec(F451.Text))
        End If
        '軽減額既判定分　　　一般被保険者　　　介護
        F452.Text = StrConv(F452.Text, vbNarrow)
        If (Decimal.TryParse(F452.Text, Nothing) = False) Then
            F452.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F452
            End If
        Else
            F452.Text = String.Format("{0:###,###,###,##0}", CDec(F452.Text))
        End If
        '軽減額既判定分　　　一般被保険者　　　子ども
        F453.Text = StrConv(F453.Text, vbNarrow)
        If (Decimal.TryParse(F453.Text, Nothing) = False) Then
            F453.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F453
            End If
        Else
            F453.Text = String.Format("{0:###,###,###,##0}", CDec(F453.Text))
        End If
        '軽減額既判定分　　　一般被保険者　　　一般（一般被保険者でない者等以外）
        F566.Text = StrConv(F566.Text, vbNarrow)
        If (Decimal.TryParse(F566.Text, Nothing) = False) Then
            F566.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F566
            End If
        Else
            F566.Text = String.Format("{0:###,###,###,##0}", CDec(F566.Text))
        End If
        '軽減額既判定分　　　一般被保険者　　　一般（一般被保険者でない者等以外）
        F454.Text = StrConv(F454.Text, vbNarrow)
        If (Decimal.TryParse(F454.Text, Nothing) = False) Then
            F454.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F454
            End If
        Else
            F454.Text = String.Format("{0:###,###,###,##0}", CDec(F454.Text))
        End If
        '軽減額既判定分　　　一般被保険者　　　2割
        F567.Text = StrConv(F567.Text, vbNarrow)
        If (Decimal.TryParse(F567.Text, Nothing) = False) Then
            F567.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F567
            End If
        Else
            F567.Text = String.Format("{0:###,###,###,##0}", CDec(F567.Text))
        End If
        '軽減額既判定分　　　一般被保険者　　　5割
        F462.Text = StrConv(F462.Text, vbNarrow)
        If (Decimal.TryParse(F462.Text, Nothing) = False) Then
            F462.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F462
            End If
        Else
            F462.Text = String.Format("{0:###,###,###,##0}", CDec(F462.Text))
        End If
        '軽減額既判定分　　　退職被保険者　　　一般
        F463.Text = StrConv(F463.Text, vbNarrow)
        ' The 退職被保険者 category runs F463 to F466 with F568 and F569; F467 sums these together with
        ' F462.
        If (Decimal.TryParse(F463.Text, Nothing) = False) Then
            F463.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F463
            End If
        Else
            F463.Text = String.Format("{0:###,###,###,##0}", CDec(F463.Text))
        End If
        '軽減額既判定分　　　退職被保険者　　　退職
        F464.Text = StrConv(F464.Text, vbNarrow)
        If (Decimal.TryParse(F464.Text, Nothing) = False) Then
            F464.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F464
            End If
        Else
            F464.Text = String.Format("{0:###,###,###,##0}", CDec(F464.Text))
        End If
        '軽減額既判定分　　　退職被保険者　　　介護
        F465.Text = StrConv(F465.Text, vbNarrow)
        If (Decimal.TryParse(F465.Text, Nothing) = False) Then
            F465.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F465
            End If
        Else
            F465.Text = String.Format("{0:###,###,###,##0}", CDec(F465.Text))
        End If
        '軽減額既判定分　　　退職被保険者　　　一般（一般被保険者でない者等以外）
        F568.Text = StrConv(F568.Text, vbNarrow)
        If (Decimal.TryParse(F568.Text, Nothing) = False) Then
            F568.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F568
            End If
        Else
            F568.Text = String.Format("{0:###,###,###,##0}", CDec(F568.Text))
        End If
        '軽減額既判定分　　　退職被保険者　　　一般（一般被保険者でない者等以外）
        F466.Text = StrConv(F466.Text, vbNarrow)
        If (Decimal.TryParse(F466.Text, Nothing) = False) Then
            F466.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F466
            End If
        Else
            F466.Text = String.Format("{0:###,###,###,##0}", CDec(F466.Text))
        End If
        '軽減額既判定分　　　退職被保険者　　　2割
        F569.Text = StrConv(F569.Text, vbNarrow)
        If (Decimal.TryParse(F569.Text, Nothing) = False) Then
            F569.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F569
            End If
        Else
            F569.Text = String.Format("{0:###,###,###,##0}", CDec(F569.Text))
        End If
        '軽減額既判定分　　　退職被保険者　　　5割
        F64.Text = StrConv(F64.Text, vbNarrow)
        If (Decimal.TryParse(F64.Text, Nothing) = False) Then
            F64.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F64
            End If
        Else
            F64.Text = String.Format("{0:###,###,###,##0}", CDec(F64.Text))
        End If
        '軽減額既判定分　　　特定同一労働者派遣の派遣労働者　　　一般
        F570.Text = StrConv(F570.Text, vbNarrow)
        ' The 特定同一労働者派遣の派遣労働者 category has only 一般 and 介護 boxes. These two are normalised, and no
        ' derived box is computed from them.
        If (Decimal.TryParse(F570.Text, Nothing) = False) Then
            F570.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F570
            End If
        Else
            F570.Text = String.Format("{0:###,###,###,##0}", CDec(F570.Text))
        End If
        '軽減額既判定分　　　特定同一労働者派遣の派遣労働者　　　介護
        F571.Text = StrConv(F571.Text, vbNarrow)
        ' F571 is the last box checked, so it receives focus only when it is the sole failure; any
        ' earlier failure takes precedence.
        If (Decimal.TryParse(F571.Text, Nothing) = False) Then
            F571.Text = 0
            If Is_Err = False Then
                Is_Err = True
                Is_Focus = F571
            End If
        Else
            F571.Text = String.Format("{0:###,###,###,##0}", CDec(F571.Text))
        End If

#End Region

#End Region

#Region "サブトータルの計算"
        ' Runs even when Is_Err is True, using 0 for every box that failed. Decimal.Parse re-reads
        ' the comma-grouped text written above, which works because its default style allows group
        ' separators. The value used is the rounded one shown on screen, not the raw entry.
        ' Example: F02 = 1,000, F03 = 200 and F06 = 300 give F04 = 500; with F03 = 1,200 instead,
        ' F04 = -500.
        F04.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(F02.Text), Decimal.Parse(F03.Text)), Decimal.Parse(F06.Text)))
        ' Same 一般 minus 退職 minus 介護 rule for the へき地療養費を除く row, e.g. 800 - 100 - 50 = 650.
        F214.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(F212.Text), Decimal.Parse(F213.Text)), Decimal.Parse(F216.Text)))
        ' Starts from zero because the row has no 一般 input, so the result is zero or negative
        ' whenever both inputs are non-negative. For example, F110 = 300 and F113 = 120 give 0 -
        ' 300 - 120 = -420.
        F111.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Zero, Decimal.Parse(F110.Text)), Decimal.Parse(F113.Text)))
        ' Group Ａ's difference box. It must be written before F22 parses it a few lines below.
        F10.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(F08.Text), Decimal.Parse(F09.Text)), Decimal.Parse(F12.Text)))
        ' F543, F548, F553 and F558 are the differences for groups Ｂ to Ｅ. All four are terms of
        ' F22, so these lines must stay above it.
        F543.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(F541.Text), Decimal.Parse(F542.Text)), Decimal.Parse(F544.Text)))
        F548.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(F546.Text), Decimal.Parse(F547.Text)), Decimal.Parse(F549.Text)))
        F553.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(F551.Text), Decimal.Parse(F552.Text)), Decimal.Parse(F554.Text)))
        F558.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(F556.Text), Decimal.Parse(F557.Text)), Decimal.Parse(F559.Text)))
        ' F16 is the 所得割 row's difference and the second term of F22.
        F16.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(F14.Text), Decimal.Parse(F15.Text)), Decimal.Parse(F18.Text)))
        ' Column sum of the 合計 boxes of groups Ａ to Ｅ and the 所得割 row, e.g. 100 + 20 + 30 + 40 +
        ' 50 + 60 = 300. The nested Decimal.Add calls add left to right, and Decimal.Add throws
        ' OverflowException if a partial sum leaves the Decimal range.
        F19.Text = String.Format("{0:###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(F07.Text), Decimal.Parse(F13.Text)), Decimal.Parse(F540.Text)), Decimal.Parse(F545.Text)), Decimal.Parse(F550.Text)), Decimal.Parse(F555.Text)))
        ' 一般 column sum over the same six rows: F08, F14, F541, F546, F551 and F556.
        F20.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(F08.Text), Decimal.Parse(F14.Text)), Decimal.Parse(F541.Text)), Decimal.Parse(F546.Text)), Decimal.Parse(F551.Text)), Decimal.Parse(F556.Text)))
        ' 退職 column sum over the same six rows: F09, F15, F542, F547, F552 and F557.
        F21.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(F09.Text), Decimal.Parse(F15.Text)), Decimal.Parse(F542.Text)), Decimal.Parse(F547.Text)), Decimal.Parse(F552.Text)), Decimal.Parse(F557.Text)))
        ' Sums the six difference boxes just written, so it depends on F10, F16, F543, F548, F553
        ' and F558 being computed first. If it were moved above them, it would parse the earlier
        ' text of those boxes, and a blank one would make Decimal.Parse throw FormatException.
        F22.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(F10.Text), Decimal.Parse(F16.Text)), Decimal.Parse(F543.Text)), Decimal.Parse(F548.Text)), Decimal.Parse(F553.Text)), Decimal.Parse(F558.Text)))
        ' 介護 column sum over the same six rows.
        F24.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(F12.Text), Decimal.Parse(F18.Text)), Decimal.Parse(F544.Text)), Decimal.Parse(F549.Text)), Decimal.Parse(F554.Text)), Decimal.Parse(F559.Text)))
        ' Same difference rule for the 法定軽減額に係る所得割額 row, e.g. 900 - 100 - 200 = 600.
        F179.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(F177.Text), Decimal.Parse(F178.Text)), Decimal.Parse(F182.Text)))
        ' Difference for the へき地療養費分 row. It must precede F28, which adds it.
        F117.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(F115.Text), Decimal.Parse(F116.Text)), Decimal.Parse(F119.Text)))
        ' Grand 合計: the first row's total, the refund total, the column sum F19 and the へき地療養費分
        ' total. Example: 1,000 + 50 + 300 + 25 = 1,375. F19 must already be written, so this line
        ' has to follow it.
        F25.Text = String.Format("{0:###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(F01.Text), Decimal.Parse(F109.Text)), Decimal.Parse(F19.Text)), Decimal.Parse(F114.Text)))
        ' The 一般 grand total has three terms rather than four because the refund row has no 一般
        ' box.
        F26.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Parse(F02.Text), Decimal.Parse(F20.Text)), Decimal.Parse(F115.Text)))
        ' 退職 grand total, including the refund row's 退職 value F110.
        F27.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(F03.Text), Decimal.Parse(F110.Text)), Decimal.Parse(F21.Text)), Decimal.Parse(F116.Text)))
        ' Adds four derived boxes. F111 is zero or negative when F110 and F113 are non-negative,
        ' so it lowers the total, e.g. 500 + (-420) + 200 + 30 = 310.
        F28.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(F04.Text), Decimal.Parse(F111.Text)), Decimal.Parse(F22.Text)), Decimal.Parse(F117.Text)))
        ' 介護 grand total from the first row, the refund row, the column sum F24 and the へき地療養費分
        ' row.
        F30.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(F06.Text), Decimal.Parse(F113.Text)), Decimal.Parse(F24.Text)), Decimal.Parse(F119.Text)))
        ' Difference box for 軽減額 group Ａ, computed as 一般 minus 退職 minus 介護.
        F328.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(F326.Text), Decimal.Parse(F327.Text)), Decimal.Parse(F330.Text)))
        F334.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(F332.Text), Decimal.Parse(F333.Text)), Decimal.Parse(F336.Text)))
        ' Group Ｃ has no 一般 box, so, as with F111, the difference starts from zero.
        F339.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Zero, Decimal.Parse(F338.Text)), Decimal.Parse(F341.Text)))
        ' Groups Ｄ, Ｅ and Ｆ follow. F357 and F369 are read by F375, so these lines must stay above
        ' it.
        F357.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(F355.Text), Decimal.Parse(F356.Text)), Decimal.Parse(F359.Text)))
        F363.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(F361.Text), Decimal.Parse(F362.Text)), Decimal.Parse(F365.Text)))
        F369.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(F367.Text), Decimal.Parse(F368.Text)), Decimal.Parse(F371.Text)))
        ' Sums the 合計 boxes of groups Ａ, Ｃ, Ｄ and Ｆ, e.g. 40 + 10 + 20 + 30 = 100.
        F372.Text = String.Format("{0:###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(F325.Text), Decimal.Parse(F337.Text)), Decimal.Parse(F354.Text)), Decimal.Parse(F366.Text)))
        ' Three terms, for groups Ａ, Ｄ and Ｆ, because group Ｃ has no 一般 box.
        F373.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Parse(F326.Text), Decimal.Parse(F355.Text)), Decimal.Parse(F367.Text)))
        ' 退職 boxes of groups Ａ, Ｃ, Ｄ and Ｆ.
        F374.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(F327.Text), Decimal.Parse(F338.Text)), Decimal.Parse(F356.Text)), Decimal.Parse(F368.Text)))
        ' Adds the four difference boxes F328, F339, F357 and F369 computed just above.
        F375.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(F328.Text), Decimal.Parse(F339.Text)), Decimal.Parse(F357.Text)), Decimal.Parse(F369.Text)))
        ' 介護 boxes of groups Ａ, Ｃ, Ｄ and Ｆ.
        F377.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(F330.Text), Decimal.Parse(F341.Text)), Decimal.Parse(F359.Text)), Decimal.Parse(F371.Text)))
        ' Sums seven boxes of the first 軽減額既判定分 category: F31 to F35, F560 and F561. With 10 in
        ' each box the result is 70.
        F36.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(F31.Text), Decimal.Parse(F32.Text)), Decimal.Parse(F33.Text)), Decimal.Parse(F34.Text)), Decimal.Parse(F35.Text)), Decimal.Parse(F560.Text)), Decimal.Parse(F561.Text)))
        ' Seven terms for the 出産被保険者でない者等 category: F43 to F47, F563 and F564.
        F48.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(F43.Text), Decimal.Parse(F44.Text)), Decimal.Parse(F45.Text)), Decimal.Parse(F46.Text)), Decimal.Parse(F47.Text)), Decimal.Parse(F563.Text)), Decimal.Parse(F564.Text)))
        ' Seven terms for the 一般被保険者 category: F450 to F454, F566 and F567.
        F455.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(F450.Text), Decimal.Parse(F451.Text)), Decimal.Parse(F452.Text)), Decimal.Parse(F453.Text)), Decimal.Parse(F454.Text)), Decimal.Parse(F566.Text)), Decimal.Parse(F567.Text)))
        ' Seven terms: F462, F463, F464, F465, F466, F568 and F569.
        F467.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(F462.Text), Decimal.Parse(F463.Text)), Decimal.Parse(F464.Text)), Decimal.Parse(F465.Text)), Decimal.Parse(F466.Text)), Decimal.Parse(F568.Text)), Decimal.Parse(F569.Text)))


#End Region


#Region "備考の変換"

        備考１01.Text = cm.StrCut(備考１01.Text, 備考１01.MaxLength)
        備考１02.Text = cm.StrCut(備考１02.Text, 備考１02.MaxLength)
        備考１03.Text = cm.StrCut(備考１03.Text, 備考１03.MaxLength)
#End Region

        ' Decided only after every box and subtotal has been rewritten. On failure the user
        ' therefore sees 0 in the bad box and totals that count it as 0.
        If (Is_Err = True) Then
            ' Shown once per call however many boxes failed; the fixed text does not name the box.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' Is_Focus is never Nothing here because it was set in the same step that set Is_Err.
            ' It points at the first failing box in check order.
            Is_Focus.Focus()
            ' Assigning to the function name sets the return value without leaving the method;
            ' nothing else runs after this branch.
            Gamen_Check = False
        Else
            ' True only when every numeric box parsed; the remark boxes never affect the result.
            Gamen_Check = True
        End If

    End Function   'Gamen_Check/データチェック

End Class
