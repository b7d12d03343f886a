' Checks and normalizes a fixed set of numeric entry boxes on a web page. Gamen_Check visits the
' boxes in a set order. For each box it narrows full-width characters to half-width, tests the
' text with Decimal.TryParse, and rewrites it as "0" on failure or as a comma-grouped whole number
' on success. It remembers the first box that fails, and after every box has been processed it
' shows a message through JMsgBox and moves focus to that box. The Boolean result tells the caller
' whether every box parsed.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class J0804画
    Inherits System.Web.UI.Page

    '***********************************************************
    '機能：入力した料金グループの数値チェック
    '戻値：結果(True:異常なし、False:入力誤りあり）
    '入力：なし
    '備考：なし
    Private Function Gamen_Check() As Boolean

        '使用宣言
        Dim Kekka As Boolean   '関数戻り値
        ' Holds only the Decimal.TryParse result of the field being checked. Each block overwrites it, so
        ' no state passes between fields. Whether any field failed is kept in FocusChk.
        Dim Ingle As Boolean   'エラーチェック中間
        ' Refers to the first text box whose value failed to parse, so the user is sent to the
        ' earliest error rather than the last. It stays Nothing while no box has failed. It is
        ' read only when FocusChk is True, and the step that sets FocusChk also assigns it, so it
        ' is never Nothing when Focus is called.
        Dim FocusObj As TextBox   'フォーカスオブジェクト
        ' Becomes True at the first failure and is never reset within a call. It stops later
        ' failures from taking over FocusObj, and it decides the function's result at the end.
        Dim FocusChk As Boolean   'フォーカス設定チェック
        '初期処理
        FocusChk = False
        ' Both are reset on every call, so a failure found in an earlier request does not carry
        ' into this one; only the text now in the boxes counts.
        FocusObj = Nothing

        'STEP1 入力内容が、半角に変換できるか
        J0011.Text = StrConv(J0011.Text, vbNarrow)
        ' Decimal.TryParse with no style argument uses NumberStyles.Number and the current
        ' culture, which accepts leading or trailing spaces, a sign, one decimal point and group
        ' separators. An empty or blank box, a currency symbol, an exponent such as 1E3, or a
        ' value too large for Decimal all return False. The value parsed through the Nothing
        ' argument is discarded, because the Else branch parses the text again with CDec.
        Ingle = Decimal.TryParse(J0011.Text, Nothing)
        ' A failure does not stop the method, and every later box is still checked. One call
        ' therefore resets every bad box to 0 and formats every good one, not just the first.
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0011.Text = 0
            ' Only the first failing box in this method's order becomes the focus target. Later
            ' failures still have their text replaced but leave FocusObj on the earlier box, so
            ' the order of the blocks is the order in which errors are reported.
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0011
            End If
        Else
            ' Rounds away any fraction and adds group separators. For example, 1234567.6 gives
            ' "1,234,568", 0 gives "0" through the final 0 placeholder, and -1500 gives "-1,500".
            ' CDec accepts group separators, so a value already formatted by an earlier call
            ' parses back to itself and this step can safely run again.
            J0011.Text = String.Format("{0:###,###,###,##0}", CDec(J0011.Text))
        End If
        'STEP2008 入力内容が、半角に変換できるか
        J0012.Text = StrConv(J0012.Text, vbNarrow)
        ' Narrowing before parsing is what lets full-width input pass. For example "１２３４" becomes
        ' "1234" here, parses, and is shown as "1,234". Without StrConv the same text would fail
        ' TryParse and be replaced with 0.
        Ingle = Decimal.TryParse(J0012.Text, Nothing)
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0012.Text = 0
            ' If J0011 already failed, FocusChk is True here, so a failure in J0012 resets its
            ' text to 0 but the focus target stays J0011.
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0012
            End If
        Else
            ' A fraction that parses is kept on screen only as a whole number: "0.4" is shown as
            ' "0" and "12.3" as "12". The text left in the box after a successful check no longer
            ' carries the decimal part.
            J0012.Text = String.Format("{0:###,###,###,##0}", CDec(J0012.Text))
        End If
        'STEP2009 入力内容が、半角に変換できるか
        J0015.Text = StrConv(J0015.Text, vbNarrow)
        ' A box left empty is treated as an error, not as zero. TryParse("") returns False, the
        ' text becomes "0", FocusChk is set, and the call returns False.
        Ingle = Decimal.TryParse(J0015.Text, Nothing)
        ' The rejected text is dropped and replaced by "0", so the user sees 0 rather than what
        ' they typed. Because "0" parses, running the check again on the unchanged boxes succeeds.
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0015.Text = 0
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0015
            End If
        Else
            ' Digits beyond the placeholders in the pattern are still printed and grouped, so
            ' 12345678901234 becomes "12,345,678,901,234". The pattern sets the grouping and a
            ' minimum of one digit, not a maximum length.
            J0015.Text = String.Format("{0:###,###,###,##0}", CDec(J0015.Text))
        End If
        'STEP2010 入力内容が、半角に変換できるか
        J0016.Text = StrConv(J0016.Text, vbNarrow)
        ' Spaces around the number are allowed. StrConv narrows a full-width space to a half-width
        ' one, and " 500 " then parses and is rewritten as "500" without the spaces.
        Ingle = Decimal.TryParse(J0016.Text, Nothing)
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0016.Text = 0
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0016
            End If
        Else
            J0016.Text = String.Format("{0:###,###,###,##0}", CDec(J0016.Text))
        End If
        'STEP2011 入力内容が、半角に変換できるか
        J0017.Text = StrConv(J0017.Text, vbNarrow)
        ' Each block reads and writes only its own box, so a block can be reordered or removed
        ' without affecting the others. The only effect of their order is which failing box
        ' receives focus.
        Ingle = Decimal.TryParse(J0017.Text, Nothing)
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0017.Text = 0
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0017
            End If
        Else
            J0017.Text = String.Format("{0:###,###,###,##0}", CDec(J0017.Text))
        End If
        'STEP2012 入力内容が、半角に変換できるか
        J0031.Text = StrConv(J0031.Text, vbNarrow)
        ' With a comma as the culture's group separator, a user may type either "15000" or
        ' "15,000". Both parse here and are rewritten as "15,000".
        Ingle = Decimal.TryParse(J0031.Text, Nothing)
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0031.Text = 0
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0031
            End If
        Else
            J0031.Text = String.Format("{0:###,###,###,##0}", CDec(J0031.Text))
        End If
        'STEP2013 入力内容が、半角に変換できるか
        J0032.Text = StrConv(J0032.Text, vbNarrow)
        ' A leading plus sign is accepted and then dropped by the format, so "+20" passes and is
        ' shown as "20".
        Ingle = Decimal.TryParse(J0032.Text, Nothing)
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0032.Text = 0
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0032
            End If
        Else
            J0032.Text = String.Format("{0:###,###,###,##0}", CDec(J0032.Text))
        End If
        'STEP2014 入力内容が、半角に変換できるか
        J0035.Text = StrConv(J0035.Text, vbNarrow)
        ' A value beyond the Decimal range, such as thirty 9s in a row, makes TryParse return
        ' False. It is handled like letters: the box is set to 0 and may become the focus target.
        Ingle = Decimal.TryParse(J0035.Text, Nothing)
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0035.Text = 0
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0035
            End If
        Else
            J0035.Text = String.Format("{0:###,###,###,##0}", CDec(J0035.Text))
        End If
        'STEP2015 入力内容が、半角に変換できるか
        J0036.Text = StrConv(J0036.Text, vbNarrow)
        ' Letters mixed with digits, as in "12a", fail even after narrowing, because StrConv
        ' changes only the width of characters and never removes any.
        Ingle = Decimal.TryParse(J0036.Text, Nothing)
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0036.Text = 0
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0036
            End If
        Else
            J0036.Text = String.Format("{0:###,###,###,##0}", CDec(J0036.Text))
        End If
        'STEP2016 入力内容が、半角に変換できるか
        J0037.Text = StrConv(J0037.Text, vbNarrow)
        Ingle = Decimal.TryParse(J0037.Text, Nothing)
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0037.Text = 0
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0037
            End If
        Else
            J0037.Text = String.Format("{0:###,###,###,##0}", CDec(J0037.Text))
        End If
        'STEP2017 入力内容が、半角に変換できるか
        J0051.Text = StrConv(J0051.Text, vbNarrow)
        ' The remaining blocks repeat the same narrowing, parsing and resetting or formatting for
        ' each box. A change to the rule has to be made in every block alike, or boxes will be
        ' treated differently.
        Ingle = Decimal.TryParse(J0051.Text, Nothing)
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0051.Text = 0
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0051
            End If
        Else
            J0051.Text = String.Format("{0:###,###,###,##0}", CDec(J0051.Text))
        End If
        'STEP2018 入力内容が、半角に変換できるか
        J0052.Text = StrConv(J0052.Text, vbNarrow)
        Ingle = Decimal.TryParse(J0052.Text, Nothing)
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0052.Text = 0
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0052
            End If
        Else
            J0052.Text = String.Format("{0:###,###,###,##0}", CDec(J0052.Text))
        End If
        'STEP2051 入力内容が、半角に変換できるか
        J0055.Text = StrConv(J0055.Text, vbNarrow)
        ' The narrowed text just written to J0055 never stays in the box. The branch below always
        ' replaces it, with "0" on failure or with the formatted number on success.
        Ingle = Decimal.TryParse(J0055.Text, Nothing)
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0055.Text = 0
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0055
            End If
        Else
            J0055.Text = String.Format("{0:###,###,###,##0}", CDec(J0055.Text))
        End If
        'STEP2052 入力内容が、半角に変換できるか
        J0056.Text = StrConv(J0056.Text, vbNarrow)
        Ingle = Decimal.TryParse(J0056.Text, Nothing)
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0056.Text = 0
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0056
            End If
        Else
            J0056.Text = String.Format("{0:###,###,###,##0}", CDec(J0056.Text))
        End If
        'STEP2053 入力内容が、半角に変換できるか
        J0057.Text = StrConv(J0057.Text, vbNarrow)
        Ingle = Decimal.TryParse(J0057.Text, Nothing)
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0057.Text = 0
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0057
            End If
        Else
            J0057.Text = String.Format("{0:###,###,###,##0}", CDec(J0057.Text))
        End If
        'STEP2071 入力内容が、半角に変換できるか
        J0071.Text = StrConv(J0071.Text, vbNarrow)
        ' A lone decimal point or a lone sign, such as "." or "-", has no digits and fails
        ' TryParse, so it is reset to 0 like any other bad entry.
        Ingle = Decimal.TryParse(J0071.Text, Nothing)
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0071.Text = 0
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0071
            End If
        Else
            J0071.Text = String.Format("{0:###,###,###,##0}", CDec(J0071.Text))
        End If
        'STEP2072 入力内容が、半角に変換できるか
        J0072.Text = StrConv(J0072.Text, vbNarrow)
        Ingle = Decimal.TryParse(J0072.Text, Nothing)
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0072.Text = 0
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0072
            End If
        Else
            J0072.Text = String.Format("{0:###,###,###,##0}", CDec(J0072.Text))
        End If
        'STEP2075 入力内容が、半角に変換できるか
        J0075.Text = StrConv(J0075.Text, vbNarrow)
        Ingle = Decimal.TryParse(J0075.Text, Nothing)
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0075.Text = 0
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0075
            End If
        Else
            J0075.Text = String.Format("{0:###,###,###,##0}", CDec(J0075.Text))
        End If
        'STEP2076 入力内容が、半角に変換できるか
        J0076.Text = StrConv(J0076.Text, vbNarrow)
        Ingle = Decimal.TryParse(J0076.Text, Nothing)
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0076.Text = 0
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0076
            End If
        Else
            J0076.Text = String.Format("{0:###,###,###,##0}", CDec(J0076.Text))
        End If
        'STEP2091 入力内容が、半角に変換できるか
        J0091.Text = StrConv(J0091.Text, vbNarrow)
        ' Full-width punctuation is narrowed too. "１，０００．７" becomes "1,000.7", parses, and is
        ' shown as "1,001".
        Ingle = Decimal.TryParse(J0091.Text, Nothing)
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0091.Text = 0
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0091
            End If
        Else
            J0091.Text = String.Format("{0:###,###,###,##0}", CDec(J0091.Text))
        End If
        'STEP2092 入力内容が、半角に変換できるか
        J0092.Text = StrConv(J0092.Text, vbNarrow)
        Ingle = Decimal.TryParse(J0092.Text, Nothing)
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0092.Text = 0
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0092
            End If
        Else
            J0092.Text = String.Format("{0:###,###,###,##0}", CDec(J0092.Text))
        End If
        'STEP2095 入力内容が、半角に変換できるか
        J0095.Text = StrConv(J0095.Text, vbNarrow)
        Ingle = Decimal.TryParse(J0095.Text, Nothing)
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0095.Text = 0
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0095
            End If
        Else
            J0095.Text = String.Format("{0:###,###,###,##0}", CDec(J0095.Text))
        End If
        'STEP2096 入力内容が、半角に変換できるか
        J0096.Text = StrConv(J0096.Text, vbNarrow)
        Ingle = Decimal.TryParse(J0096.Text, Nothing)
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0096.Text = 0
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0096
            End If
        Else
            J0096.Text = String.Format("{0:###,###,###,##0}", CDec(J0096.Text))
        End If
        'STEP2111 入力内容が、半角に変換できるか
        J0111.Text = StrConv(J0111.Text, vbNarrow)
        ' Failures are recorded only through FocusChk and FocusObj. The caller learns only that
        ' some box failed, and the user is sent to one box, not told how many failed.
        Ingle = Decimal.TryParse(J0111.Text, Nothing)
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0111.Text = 0
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0111
            End If
        Else
            J0111.Text = String.Format("{0:###,###,###,##0}", CDec(J0111.Text))
        End If
        'STEP2112 入力内容が、半角に変換できるか
        J0112.Text = StrConv(J0112.Text, vbNarrow)
        Ingle = Decimal.TryParse(J0112.Text, Nothing)
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0112.Text = 0
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0112
            End If
        Else
            J0112.Text = String.Format("{0:###,###,###,##0}", CDec(J0112.Text))
        End If
        'STEP2115 入力内容が、半角に変換できるか
        J0115.Text = StrConv(J0115.Text, vbNarrow)
        Ingle = Decimal.TryParse(J0115.Text, Nothing)
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0115.Text = 0
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0115
            End If
        Else
            J0115.Text = String.Format("{0:###,###,###,##0}", CDec(J0115.Text))
        End If
        'STEP2116 入力内容が、半角に変換できるか
        J0116.Text = StrConv(J0116.Text, vbNarrow)
        Ingle = Decimal.TryParse(J0116.Text, Nothing)
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0116.Text = 0
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0116
            End If
        Else
            J0116.Text = String.Format("{0:###,###,###,##0}", CDec(J0116.Text))
        End If
        'STEP2131 入力内容が、半角に変換できるか
        J0131.Text = StrConv(J0131.Text, vbNarrow)
        Ingle = Decimal.TryParse(J0131.Text, Nothing)
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0131.Text = 0
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0131
            End If
        Else
            J0131.Text = String.Format("{0:###,###,###,##0}", CDec(J0131.Text))
        End If
        'STEP2132 入力内容が、半角に変換できるか
        J0132.Text = StrConv(J0132.Text, vbNarrow)
        Ingle = Decimal.TryParse(J0132.Text, Nothing)
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0132.Text = 0
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0132
            End If
        Else
            J0132.Text = String.Format("{0:###,###,###,##0}", CDec(J0132.Text))
        End If
        'STEP2135 入力内容が、半角に変換できるか
        J0135.Text = StrConv(J0135.Text, vbNarrow)
        Ingle = Decimal.TryParse(J0135.Text, Nothing)
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0135.Text = 0
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0135
            End If
        Else
            J0135.Text = String.Format("{0:###,###,###,##0}", CDec(J0135.Text))
        End If
        'STEP2136 入力内容が、半角に変換できるか
        J0136.Text = StrConv(J0136.Text, vbNarrow)
        Ingle = Decimal.TryParse(J0136.Text, Nothing)
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0136.Text = 0
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0136
            End If
        Else
            J0136.Text = String.Format("{0:###,###,###,##0}", CDec(J0136.Text))
        End If
        'STEP2137 入力内容が、半角に変換できるか
        J0137.Text = StrConv(J0137.Text, vbNarrow)
        Ingle = Decimal.TryParse(J0137.Text, Nothing)
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0137.Text = 0
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0137
            End If
        Else
            J0137.Text = String.Format("{0:###,###,###,##0}", CDec(J0137.Text))
        End If
        'STEP2141 入力内容が、半角に変換できるか
        J0141.Text = StrConv(J0141.Text, vbNarrow)
        ' When an earlier box has already failed, a failure here is shown only as the box's text
        ' turning to 0; the message and focus point to the earlier box.
        Ingle = Decimal.TryParse(J0141.Text, Nothing)
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0141.Text = 0
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0141
            End If
        Else
            J0141.Text = String.Format("{0:###,###,###,##0}", CDec(J0141.Text))
        End If
        'STEP2142 入力内容が、半角に変換できるか
        J0142.Text = StrConv(J0142.Text, vbNarrow)
        Ingle = Decimal.TryParse(J0142.Text, Nothing)
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0142.Text = 0
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0142
            End If
        Else
            J0142.Text = String.Format("{0:###,###,###,##0}", CDec(J0142.Text))
        End If
        'STEP2145 入力内容が、半角に変換できるか
        J0145.Text = StrConv(J0145.Text, vbNarrow)
        Ingle = Decimal.TryParse(J0145.Text, Nothing)
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0145.Text = 0
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0145
            End If
        Else
            J0145.Text = String.Format("{0:###,###,###,##0}", CDec(J0145.Text))
        End If
        'STEP2146 入力内容が、半角に変換できるか
        J0146.Text = StrConv(J0146.Text, vbNarrow)
        Ingle = Decimal.TryParse(J0146.Text, Nothing)
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0146.Text = 0
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0146
            End If
        Else
            J0146.Text = String.Format("{0:###,###,###,##0}", CDec(J0146.Text))
        End If
        'STEP2147 入力内容が、半角に変換できるか
        J0147.Text = StrConv(J0147.Text, vbNarrow)
        Ingle = Decimal.TryParse(J0147.Text, Nothing)
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0147.Text = 0
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0147
            End If
        Else
            J0147.Text = String.Format("{0:###,###,###,##0}", CDec(J0147.Text))
        End If
        'STEP2161 入力内容が、半角に変換できるか
        J0161.Text = StrConv(J0161.Text, vbNarrow)
        ' Only text is written back, and nothing here keeps the parsed number. Code that later
        ' reads these boxes gets the formatted text, including its group separators, and must
        ' parse it again.
        Ingle = Decimal.TryParse(J0161.Text, Nothing)
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0161.Text = 0
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0161
            End If
        Else
            J0161.Text = String.Format("{0:###,###,###,##0}", CDec(J0161.Text))
        End If
        'STEP2162 入力内容が、半角に変換できるか
        J0162.Text = StrConv(J0162.Text, vbNarrow)
        Ingle = Decimal.TryParse(J0162.Text, Nothing)
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0162.Text = 0
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0162
            End If
        Else
            J0162.Text = String.Format("{0:###,###,###,##0}", CDec(J0162.Text))
        End If
        'STEP2165 入力内容が、半角に変換できるか
        J0165.Text = StrConv(J0165.Text, vbNarrow)
        Ingle = Decimal.TryParse(J0165.Text, Nothing)
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0165.Text = 0
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0165
            End If
        Else
            J0165.Text = String.Format("{0:###,###,###,##0}", CDec(J0165.Text))
        End If
        'STEP2166 入力内容が、半角に変換できるか
        J0166.Text = StrConv(J0166.Text, vbNarrow)
        Ingle = Decimal.TryParse(J0166.Text, Nothing)
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0166.Text = 0
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0166
            End If
        Else
            J0166.Text = String.Format("{0:###,###,###,##0}", CDec(J0166.Text))
        End If
        'STEP2167 入力内容が、半角に変換できるか
        J0167.Text = StrConv(J0167.Text, vbNarrow)
        Ingle = Decimal.TryParse(J0167.Text, Nothing)
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0167.Text = 0
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0167
            End If
        Else
            J0167.Text = String.Format("{0:###,###,###,##0}", CDec(J0167.Text))
        End If
        'STEP2171 入力内容が、半角に変換できるか
        J0171.Text = StrConv(J0171.Text, vbNarrow)
        Ingle = Decimal.TryParse(J0171.Text, Nothing)
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0171.Text = 0
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0171
            End If
        Else
            J0171.Text = String.Format("{0:###,###,###,##0}", CDec(J0171.Text))
        End If
        'STEP2172 入力内容が、半角に変換できるか
        J0172.Text = StrConv(J0172.Text, vbNarrow)
        Ingle = Decimal.TryParse(J0172.Text, Nothing)
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0172.Text = 0
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0172
            End If
        Else
            J0172.Text = String.Format("{0:###,###,###,##0}", CDec(J0172.Text))
        End If
        'STEP2175 入力内容が、半角に変換できるか
        J0175.Text = StrConv(J0175.Text, vbNarrow)
        Ingle = Decimal.TryParse(J0175.Text, Nothing)
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0175.Text = 0
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0175
            End If
        Else
            J0175.Text = String.Format("{0:###,###,###,##0}", CDec(J0175.Text))
        End If
        'STEP2176 入力内容が、半角に変換できるか
        J0176.Text = StrConv(J0176.Text, vbNarrow)
        Ingle = Decimal.TryParse(J0176.Text, Nothing)
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0176.Text = 0
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0176
            End If
        Else
            J0176.Text = String.Format("{0:###,###,###,##0}", CDec(J0176.Text))
        End If
        'STEP2177 入力内容が、半角に変換できるか
        J0177.Text = StrConv(J0177.Text, vbNarrow)
        ' J0177 is the last box checked, so it receives focus only when it is the only box that
        ' failed.
        Ingle = Decimal.TryParse(J0177.Text, Nothing)
        If Ingle = False Then
            '全角の場合、半角に変換するが、英字で入力された場合、数値に変換できない
            J0177.Text = 0
            If FocusChk = False Then
                FocusChk = True
                FocusObj = J0177
            End If
        Else
            J0177.Text = String.Format("{0:###,###,###,##0}", CDec(J0177.Text))
        End If
        'フォーカス設定
        If FocusChk = True Then
            ' The message is shown once per call, however many boxes failed. FocusObj is then the
            ' first failing box in block order.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            FocusObj.Focus()
            ' False means at least one box failed to parse and now holds 0 in place of the user's
            ' text.
            Kekka = False
            Return Kekka
        Else
            ' True is returned only when every listed box parsed. At that point each box holds a
            ' grouped whole number in half-width characters.
            Kekka = True
            Return Kekka
        End If
    End Function
End Class
