' Checks and recalculates an amount-entry page. Gamen_Check converts each numeric text box to
' narrow characters, tests it, and rewrites it either with thousands separators or as 0. It then
' passes three remark boxes through cm.StrCut with their MaxLength, and rebuilds every subtotal,
' total and ratio from the box texts. The page's text boxes are the shared state: each total is
' written back as formatted text and later totals parse that text with CDec, so the order of the
' assignments matters. One total also adds a value fetched through cm.Refer, keyed by NENDO, 前月,
' TCD and HCD. Option Strict Off is what lets the number 0 be assigned to Text and IIf results be
' passed to String.Format without casts.
Option Strict Off
Imports System
Imports System.Math
Imports Microsoft.VisualBasic
Imports System.Web.HttpContext
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Drawing.Printing
Imports CLASS_CMD         '2018/12/20

Partial Public Class GB0画101
    Inherits System.Web.UI.Page

    '******************************************************************************************************************
    ' * NAME       : Gamen_Check
    ' * FUNCTION   : 「画面チェックの処理」
    ' *            : 
    ' * PARAMETER  : 
    ' * RETURN     : 
    ' *****************************************************************************************************************
    ''' <summary>
    ''' 画面入力のチェック処理
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        ' Returns True only when every checked amount box holds a number. Each box is first
        ' converted to narrow characters, then either reformatted with thousands separators or, if
        ' it is not numeric, reset to 0. After that, every subtotal, total and ratio on the page
        ' is recomputed from the box texts. The remark boxes take no part in the numeric test, so
        ' they never set Check_OK or eObj.
        Dim Check_OK As Boolean = False
        ' eObj keeps the first box that failed, in the order the blocks below run. Moving or
        ' inserting a block changes which box receives the cursor.
        Dim eObj As TextBox = Nothing

        '** [直接授受]の項目 ******
        B174.Text = StrConv(B174.Text, vbNarrow)
        ' StrConv with vbNarrow turns full-width digits, signs and commas into narrow ones before
        ' the test, so amounts typed in full-width mode are accepted. Decimal.TryParse("") is False, so a
        ' blank box counts as an error and becomes 0. Text already formatted on an earlier
        ' postback, such as "1,234", still passes the test. Every block below follows this same
        ' pattern for its own box.
        If Decimal.TryParse(B174.Text, Nothing) = False Then
            ' Under Option Strict Off the number 0 is stored as the text "0", so the CDec calls in
            ' the totals never meet non-numeric text. Every failing box is zeroed, not only the
            ' first one.
            B174.Text = 0
            ' Only the first failure records eObj. Later failures are zeroed but leave the focus
            ' target unchanged.
            If Check_OK = False Then
                Check_OK = True
                eObj = B174
            End If
        Else
            ' The format has no decimal places, so any fraction is rounded off in the displayed
            ' text. Every later sum reads that rounded text, not the value as typed. A negative
            ' amount keeps its minus sign, so -1234 becomes -1,234.
            B174.Text = String.Format("{0:###,###,###,##0}", CDec(B174.Text))
        End If

        ' B71 goes straight into the grand figure B256 next to B85, B314 and B316, so it bypasses
        ' the B80, B83 and B85 chain entirely.
        B71.Text = StrConv(B71.Text, vbNarrow)
        If Decimal.TryParse(B71.Text, Nothing) = False Then
            B71.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B71
            End If
        Else
            B71.Text = String.Format("{0:###,###,###,##0}", CDec(B71.Text))
        End If

        ' B220 is the third term of B21, with B174 and B175. A failed B220 therefore lowers B21,
        ' B23, B226, B40, B41 and B43 by its former amount.
        B220.Text = StrConv(B220.Text, vbNarrow)
        If Decimal.TryParse(B220.Text, Nothing) = False Then
            B220.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B220
            End If
        Else
            B220.Text = String.Format("{0:###,###,###,##0}", CDec(B220.Text))
        End If

        ' B231 is not summed directly. It is copied into B232, which B235 adds to B234, and B235
        ' then feeds B244.
        B231.Text = StrConv(B231.Text, vbNarrow)
        If Decimal.TryParse(B231.Text, Nothing) = False Then
            B231.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B231
            End If
        Else
            B231.Text = String.Format("{0:###,###,###,##0}", CDec(B231.Text))
        End If

        ' B72 and B73 make up B74, and B74 is the one subtotal inside the eight-term B80 sum.
        B72.Text = StrConv(B72.Text, vbNarrow)
        If Decimal.TryParse(B72.Text, Nothing) = False Then
            B72.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B72
            End If
        Else
            B72.Text = String.Format("{0:###,###,###,##0}", CDec(B72.Text))
        End If

        ' B175 is the middle term of B21, between B174 and B220.
        B175.Text = StrConv(B175.Text, vbNarrow)
        If Decimal.TryParse(B175.Text, Nothing) = False Then
            B175.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B175
            End If
        Else
            B175.Text = String.Format("{0:###,###,###,##0}", CDec(B175.Text))
        End If

        ' B186 reaches B229 through B187 and B190. The copy in B187 is joined there with B189,
        ' which comes from B188.
        B186.Text = StrConv(B186.Text, vbNarrow)
        If Decimal.TryParse(B186.Text, Nothing) = False Then
            B186.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B186
            End If
        Else
            B186.Text = String.Format("{0:###,###,###,##0}", CDec(B186.Text))
        End If

        ' B73 is the second half of B74. For example, B72 = 400 and B73 = 100 give B74 = 500.
        B73.Text = StrConv(B73.Text, vbNarrow)
        If Decimal.TryParse(B73.Text, Nothing) = False Then
            B73.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B73
            End If
        Else
            B73.Text = String.Format("{0:###,###,###,##0}", CDec(B73.Text))
        End If

        ' B176, B177 and B221 form B22, the counterpart of B21. The two are added together in B23.
        B176.Text = StrConv(B176.Text, vbNarrow)
        If Decimal.TryParse(B176.Text, Nothing) = False Then
            B176.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B176
            End If
        Else
            B176.Text = String.Format("{0:###,###,###,##0}", CDec(B176.Text))
        End If

        ' B75 is one of the seven entered boxes summed directly into B80.
        B75.Text = StrConv(B75.Text, vbNarrow)
        If Decimal.TryParse(B75.Text, Nothing) = False Then
            B75.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B75
            End If
        Else
            B75.Text = String.Format("{0:###,###,###,##0}", CDec(B75.Text))
        End If
        ' B221 is the last term of B22.
        B221.Text = StrConv(B221.Text, vbNarrow)
        If Decimal.TryParse(B221.Text, Nothing) = False Then
            B221.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B221
            End If
        Else
            B221.Text = String.Format("{0:###,###,###,##0}", CDec(B221.Text))
        End If


        ' B233 is copied into B234 and joins B232 in B235, which mirrors how B231 is handled
        ' above.
        B233.Text = StrConv(B233.Text, vbNarrow)
        If Decimal.TryParse(B233.Text, Nothing) = False Then
            B233.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B233
            End If
        Else
            B233.Text = String.Format("{0:###,###,###,##0}", CDec(B233.Text))
        End If

        ' B246 is the last term of B80, although its box is checked well after the other B80
        ' inputs.
        B246.Text = StrConv(B246.Text, vbNarrow)
        If Decimal.TryParse(B246.Text, Nothing) = False Then
            B246.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B246
            End If
        Else
            B246.Text = String.Format("{0:###,###,###,##0}", CDec(B246.Text))
        End If

        ' B177 is the middle term of B22.
        B177.Text = StrConv(B177.Text, vbNarrow)
        If Decimal.TryParse(B177.Text, Nothing) = False Then
            B177.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B177
            End If
        Else
            B177.Text = String.Format("{0:###,###,###,##0}", CDec(B177.Text))
        End If

        ' B188 is copied into B189, which is added to B187 to give B190.
        B188.Text = StrConv(B188.Text, vbNarrow)
        If Decimal.TryParse(B188.Text, Nothing) = False Then
            B188.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B188
            End If
        Else
            B188.Text = String.Format("{0:###,###,###,##0}", CDec(B188.Text))
        End If

        ' B152 feeds B80 directly.
        B152.Text = StrConv(B152.Text, vbNarrow)
        If Decimal.TryParse(B152.Text, Nothing) = False Then
            B152.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B152
            End If
        Else
            B152.Text = String.Format("{0:###,###,###,##0}", CDec(B152.Text))
        End If

        ' B154 feeds B80 directly, right after B152 in the sum.
        B154.Text = StrConv(B154.Text, vbNarrow)
        If Decimal.TryParse(B154.Text, Nothing) = False Then
            B154.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B154
            End If
        Else
            B154.Text = String.Format("{0:###,###,###,##0}", CDec(B154.Text))
        End If

        ' B77 is another direct term of B80.
        B77.Text = StrConv(B77.Text, vbNarrow)
        If Decimal.TryParse(B77.Text, Nothing) = False Then
            B77.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B77
            End If
        Else
            B77.Text = String.Format("{0:###,###,###,##0}", CDec(B77.Text))
        End If

        ' B30 is added straight into B226 between B23 and B299, so it bypasses the intermediate
        ' totals.
        B30.Text = StrConv(B30.Text, vbNarrow)
        If Decimal.TryParse(B30.Text, Nothing) = False Then
            B30.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B30
            End If
        Else
            B30.Text = String.Format("{0:###,###,###,##0}", CDec(B30.Text))
        End If

        ' B78 is a direct term of B80.
        B78.Text = StrConv(B78.Text, vbNarrow)
        If Decimal.TryParse(B78.Text, Nothing) = False Then
            B78.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B78
            End If
        Else
            B78.Text = String.Format("{0:###,###,###,##0}", CDec(B78.Text))
        End If

        ' B293 is the first term of B299, with B297, B298 and B207.
        B293.Text = StrConv(B293.Text, vbNarrow)
        If Decimal.TryParse(B293.Text, Nothing) = False Then
            B293.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B293
            End If
        Else
            B293.Text = String.Format("{0:###,###,###,##0}", CDec(B293.Text))
        End If

        ' B79 is a direct term of B80, the last one before B246.
        B79.Text = StrConv(B79.Text, vbNarrow)
        If Decimal.TryParse(B79.Text, Nothing) = False Then
            B79.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B79
            End If
        Else
            B79.Text = String.Format("{0:###,###,###,##0}", CDec(B79.Text))
        End If

        ' B294, B295, B296 and B473 make up B297, which B299 then adds to its own boxes.
        B294.Text = StrConv(B294.Text, vbNarrow)
        If Decimal.TryParse(B294.Text, Nothing) = False Then
            B294.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B294
            End If
        Else
            B294.Text = String.Format("{0:###,###,###,##0}", CDec(B294.Text))
        End If

        ' B295 is the second term of B297.
        B295.Text = StrConv(B295.Text, vbNarrow)
        If Decimal.TryParse(B295.Text, Nothing) = False Then
            B295.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B295
            End If
        Else
            B295.Text = String.Format("{0:###,###,###,##0}", CDec(B295.Text))
        End If

        ' B305 and B306 form B81. B83 adds B81 to B82, B156 and B247, and B85 takes B83.
        B305.Text = StrConv(B305.Text, vbNarrow)
        If Decimal.TryParse(B305.Text, Nothing) = False Then
            B305.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B305
            End If
        Else
            B305.Text = String.Format("{0:###,###,###,##0}", CDec(B305.Text))
        End If

        ' B296 is the third term of B297.
        B296.Text = StrConv(B296.Text, vbNarrow)
        If Decimal.TryParse(B296.Text, Nothing) = False Then
            B296.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B296
            End If
        Else
            B296.Text = String.Format("{0:###,###,###,##0}", CDec(B296.Text))
        End If

        ' B306 is the second half of B81.
        B306.Text = StrConv(B306.Text, vbNarrow)
        If Decimal.TryParse(B306.Text, Nothing) = False Then
            B306.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B306
            End If
        Else
            B306.Text = String.Format("{0:###,###,###,##0}", CDec(B306.Text))
        End If
        '2018/12/19 
        B473.Text = StrConv(B473.Text, vbNarrow)
        ' B473 appears only in B297, as its fourth term.
        If Decimal.TryParse(B473.Text, Nothing) = False Then
            B473.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B473
            End If
        Else
            B473.Text = String.Format("{0:###,###,###,##0}", CDec(B473.Text))
        End If
        '2018/12/19
        B474.Text = StrConv(B474.Text, vbNarrow)
        ' B474 is one of the eight entered boxes that make up B300.
        If Decimal.TryParse(B474.Text, Nothing) = False Then
            B474.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B474
            End If
        Else
            B474.Text = String.Format("{0:###,###,###,##0}", CDec(B474.Text))
        End If
        '2018/12/19
        B475.Text = StrConv(B475.Text, vbNarrow)
        ' B475 is a term of B303, which B244 adds to B235.
        If Decimal.TryParse(B475.Text, Nothing) = False Then
            B475.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B475
            End If
        Else
            B475.Text = String.Format("{0:###,###,###,##0}", CDec(B475.Text))
        End If
        '2018/12/19
        B476.Text = StrConv(B476.Text, vbNarrow)
        ' B476 is a term of B300.
        If Decimal.TryParse(B476.Text, Nothing) = False Then
            B476.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B476
            End If
        Else
            B476.Text = String.Format("{0:###,###,###,##0}", CDec(B476.Text))
        End If
        '2018/12/19
        B477.Text = StrConv(B477.Text, vbNarrow)
        ' B477 is the last term of B303.
        If Decimal.TryParse(B477.Text, Nothing) = False Then
            B477.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B477
            End If
        Else
            B477.Text = String.Format("{0:###,###,###,##0}", CDec(B477.Text))
        End If

        ' B82 is added to B81 in B83.
        B82.Text = StrConv(B82.Text, vbNarrow)
        If Decimal.TryParse(B82.Text, Nothing) = False Then
            B82.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B82
            End If
        Else
            B82.Text = String.Format("{0:###,###,###,##0}", CDec(B82.Text))
        End If

        ' B298 is the third term of B299.
        B298.Text = StrConv(B298.Text, vbNarrow)
        If Decimal.TryParse(B298.Text, Nothing) = False Then
            B298.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B298
            End If
        Else
            B298.Text = String.Format("{0:###,###,###,##0}", CDec(B298.Text))
        End If

        ' B247 is the last term of B83.
        B247.Text = StrConv(B247.Text, vbNarrow)
        If Decimal.TryParse(B247.Text, Nothing) = False Then
            B247.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B247
            End If
        Else
            B247.Text = String.Format("{0:###,###,###,##0}", CDec(B247.Text))
        End If

        ' B207 is the last term of B299. B299 in turn is part of B226.
        B207.Text = StrConv(B207.Text, vbNarrow)
        If Decimal.TryParse(B207.Text, Nothing) = False Then
            B207.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B207
            End If
        Else
            B207.Text = String.Format("{0:###,###,###,##0}", CDec(B207.Text))
        End If

        ' B156 is a term of B83.
        B156.Text = StrConv(B156.Text, vbNarrow)
        If Decimal.TryParse(B156.Text, Nothing) = False Then
            B156.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B156
            End If
        Else
            B156.Text = String.Format("{0:###,###,###,##0}", CDec(B156.Text))
        End If

        ' B33 goes straight into B226, between B299 and B300.
        B33.Text = StrConv(B33.Text, vbNarrow)
        If Decimal.TryParse(B33.Text, Nothing) = False Then
            B33.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B33
            End If
        Else
            B33.Text = String.Format("{0:###,###,###,##0}", CDec(B33.Text))
        End If

        ' B84 is added to B80 and B83 in B85 without passing through any subtotal.
        B84.Text = StrConv(B84.Text, vbNarrow)
        If Decimal.TryParse(B84.Text, Nothing) = False Then
            B84.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B84
            End If
        Else
            B84.Text = String.Format("{0:###,###,###,##0}", CDec(B84.Text))
        End If

        ' B208 is the first term of B300.
        B208.Text = StrConv(B208.Text, vbNarrow)
        If Decimal.TryParse(B208.Text, Nothing) = False Then
            B208.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B208
            End If
        Else
            B208.Text = String.Format("{0:###,###,###,##0}", CDec(B208.Text))
        End If

        ' B301 is the first term of B303.
        B301.Text = StrConv(B301.Text, vbNarrow)
        If Decimal.TryParse(B301.Text, Nothing) = False Then
            B301.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B301
            End If
        Else
            B301.Text = String.Format("{0:###,###,###,##0}", CDec(B301.Text))
        End If

        ' B210 and B211 form B304, which B229 adds to B190.
        B210.Text = StrConv(B210.Text, vbNarrow)
        If Decimal.TryParse(B210.Text, Nothing) = False Then
            B210.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B210
            End If
        Else
            B210.Text = String.Format("{0:###,###,###,##0}", CDec(B210.Text))
        End If
        '2018/12/19
        B209.Text = StrConv(B209.Text, vbNarrow)
        ' B209 is the second term of B300.
        If Decimal.TryParse(B209.Text, Nothing) = False Then
            B209.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B209
            End If
        Else
            B209.Text = String.Format("{0:###,###,###,##0}", CDec(B209.Text))
        End If

        ' B302 is the second term of B303.
        B302.Text = StrConv(B302.Text, vbNarrow)
        If Decimal.TryParse(B302.Text, Nothing) = False Then
            B302.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B302
            End If
        Else
            B302.Text = String.Format("{0:###,###,###,##0}", CDec(B302.Text))
        End If

        ' B211 is the second half of B304.
        B211.Text = StrConv(B211.Text, vbNarrow)
        If Decimal.TryParse(B211.Text, Nothing) = False Then
            B211.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B211
            End If
        Else
            B211.Text = String.Format("{0:###,###,###,##0}", CDec(B211.Text))
        End If

        ' B307 and B308 form B309, which B314 combines with B312 and B313 before B314 enters B256.
        B307.Text = StrConv(B307.Text, vbNarrow)
        If Decimal.TryParse(B307.Text, Nothing) = False Then
            B307.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B307
            End If
        Else
            B307.Text = String.Format("{0:###,###,###,##0}", CDec(B307.Text))
        End If

        ' YB4_2 is a term of B300, placed between B474 and B476 in that sum.
        YB4_2.Text = StrConv(YB4_2.Text, vbNarrow)
        If Decimal.TryParse(YB4_2.Text, Nothing) = False Then
            YB4_2.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = YB4_2
            End If
        Else
            YB4_2.Text = String.Format("{0:###,###,###,##0}", CDec(YB4_2.Text))
        End If

        ' B308 is the second half of B309.
        B308.Text = StrConv(B308.Text, vbNarrow)
        If Decimal.TryParse(B308.Text, Nothing) = False Then
            B308.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B308
            End If
        Else
            B308.Text = String.Format("{0:###,###,###,##0}", CDec(B308.Text))
        End If

        ' YB5_2 is a term of B300.
        YB5_2.Text = StrConv(YB5_2.Text, vbNarrow)
        If Decimal.TryParse(YB5_2.Text, Nothing) = False Then
            YB5_2.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = YB5_2
            End If
        Else
            YB5_2.Text = String.Format("{0:###,###,###,##0}", CDec(YB5_2.Text))
        End If

        ' YB6_2 is a term of B300.
        YB6_2.Text = StrConv(YB6_2.Text, vbNarrow)
        If Decimal.TryParse(YB6_2.Text, Nothing) = False Then
            YB6_2.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = YB6_2
            End If
        Else
            YB6_2.Text = String.Format("{0:###,###,###,##0}", CDec(YB6_2.Text))
        End If

        ' B310 and B311 form B312, the second input of B314.
        B310.Text = StrConv(B310.Text, vbNarrow)
        If Decimal.TryParse(B310.Text, Nothing) = False Then
            B310.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B310
            End If
        Else
            B310.Text = String.Format("{0:###,###,###,##0}", CDec(B310.Text))
        End If

        ' B318 and B319 form B320. B320 is copied to B321, and B321 starts B260.
        B318.Text = StrConv(B318.Text, vbNarrow)
        If Decimal.TryParse(B318.Text, Nothing) = False Then
            B318.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B318
            End If
        Else
            B318.Text = String.Format("{0:###,###,###,##0}", CDec(B318.Text))
        End If

        ' B35 is the last term of B300, so through B300 it also reaches B226.
        B35.Text = StrConv(B35.Text, vbNarrow)
        If Decimal.TryParse(B35.Text, Nothing) = False Then
            B35.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B35
            End If
        Else
            B35.Text = String.Format("{0:###,###,###,##0}", CDec(B35.Text))
        End If

        ' B311 is the second half of B312.
        B311.Text = StrConv(B311.Text, vbNarrow)
        If Decimal.TryParse(B311.Text, Nothing) = False Then
            B311.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B311
            End If
        Else
            B311.Text = String.Format("{0:###,###,###,##0}", CDec(B311.Text))
        End If

        ' B319 is the second half of B320.
        B319.Text = StrConv(B319.Text, vbNarrow)
        If Decimal.TryParse(B319.Text, Nothing) = False Then
            B319.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B319
            End If
        Else
            B319.Text = String.Format("{0:###,###,###,##0}", CDec(B319.Text))
        End If


        ' B37 is added directly into B226.
        B37.Text = StrConv(B37.Text, vbNarrow)
        If Decimal.TryParse(B37.Text, Nothing) = False Then
            B37.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B37
            End If
        Else
            B37.Text = String.Format("{0:###,###,###,##0}", CDec(B37.Text))
        End If

        ' B313 is the entered third term of B314.
        B313.Text = StrConv(B313.Text, vbNarrow)
        If Decimal.TryParse(B313.Text, Nothing) = False Then
            B313.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B313
            End If
        Else
            B313.Text = String.Format("{0:###,###,###,##0}", CDec(B313.Text))
        End If

        ' B322 is copied to B323, which starts B257 together with B201.
        B322.Text = StrConv(B322.Text, vbNarrow)
        If Decimal.TryParse(B322.Text, Nothing) = False Then
            B322.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B322
            End If
        Else
            B322.Text = String.Format("{0:###,###,###,##0}", CDec(B322.Text))
        End If

        ' B39 is the last term of B226.
        B39.Text = StrConv(B39.Text, vbNarrow)
        If Decimal.TryParse(B39.Text, Nothing) = False Then
            B39.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B39
            End If
        Else
            B39.Text = String.Format("{0:###,###,###,##0}", CDec(B39.Text))
        End If

        ' B315 is added directly into B256.
        B315.Text = StrConv(B315.Text, vbNarrow)
        If Decimal.TryParse(B315.Text, Nothing) = False Then
            B315.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B315
            End If
        Else
            B315.Text = String.Format("{0:###,###,###,##0}", CDec(B315.Text))
        End If
        '2018/12/19
        B90.Text = StrConv(B90.Text, vbNarrow)
        ' B90, B254 and B255 form B316, which is then a term of B256.
        If Decimal.TryParse(B90.Text, Nothing) = False Then
            B90.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B90
            End If
        Else
            B90.Text = String.Format("{0:###,###,###,##0}", CDec(B90.Text))
        End If
        '2018/12/19
        B254.Text = StrConv(B254.Text, vbNarrow)
        ' B254 is the second term of B316.
        If Decimal.TryParse(B254.Text, Nothing) = False Then
            B254.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B254
            End If
        Else
            B254.Text = String.Format("{0:###,###,###,##0}", CDec(B254.Text))
        End If

        ' B255 is the third term of B316.
        B255.Text = StrConv(B255.Text, vbNarrow)
        If Decimal.TryParse(B255.Text, Nothing) = False Then
            B255.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B255
            End If
        Else
            B255.Text = String.Format("{0:###,###,###,##0}", CDec(B255.Text))
        End If

        ' B317 is added directly into B256, right after B316.
        B317.Text = StrConv(B317.Text, vbNarrow)
        If Decimal.TryParse(B317.Text, Nothing) = False Then
            B317.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B317
            End If
        Else
            B317.Text = String.Format("{0:###,###,###,##0}", CDec(B317.Text))
        End If

        ' B91 is a direct term of B256.
        B91.Text = StrConv(B91.Text, vbNarrow)
        If Decimal.TryParse(B91.Text, Nothing) = False Then
            B91.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B91
            End If
        Else
            B91.Text = String.Format("{0:###,###,###,##0}", CDec(B91.Text))
        End If

        ' B93 is the last term of B256.
        B93.Text = StrConv(B93.Text, vbNarrow)
        If Decimal.TryParse(B93.Text, Nothing) = False Then
            B93.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B93
            End If
        Else
            B93.Text = String.Format("{0:###,###,###,##0}", CDec(B93.Text))
        End If

        ' B259 is added to the copied B321 to give B260.
        B259.Text = StrConv(B259.Text, vbNarrow)
        If Decimal.TryParse(B259.Text, Nothing) = False Then
            B259.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B259
            End If
        Else
            B259.Text = String.Format("{0:###,###,###,##0}", CDec(B259.Text))
        End If

        ' B201 is added to the copied B323 to give B257.
        B201.Text = StrConv(B201.Text, vbNarrow)
        If Decimal.TryParse(B201.Text, Nothing) = False Then
            B201.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B201
            End If
        Else
            B201.Text = String.Format("{0:###,###,###,##0}", CDec(B201.Text))
        End If

        ' B36 is added to B226 in B40, together with B38.
        B36.Text = StrConv(B36.Text, vbNarrow)
        If Decimal.TryParse(B36.Text, Nothing) = False Then
            B36.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B36
            End If
        Else
            B36.Text = String.Format("{0:###,###,###,##0}", CDec(B36.Text))
        End If

        ' B185 is added to B256 in B95.
        B185.Text = StrConv(B185.Text, vbNarrow)
        If Decimal.TryParse(B185.Text, Nothing) = False Then
            B185.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B185
            End If
        Else
            B185.Text = String.Format("{0:###,###,###,##0}", CDec(B185.Text))
        End If

        ' B38 is the last term of B40.
        B38.Text = StrConv(B38.Text, vbNarrow)
        If Decimal.TryParse(B38.Text, Nothing) = False Then
            B38.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B38
            End If
        Else
            B38.Text = String.Format("{0:###,###,###,##0}", CDec(B38.Text))
        End If

        ' B94 is a term of B95. Because B95 is subtracted in B41, a larger B94 lowers B41.
        B94.Text = StrConv(B94.Text, vbNarrow)
        If Decimal.TryParse(B94.Text, Nothing) = False Then
            B94.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B94
            End If
        Else
            B94.Text = String.Format("{0:###,###,###,##0}", CDec(B94.Text))
        End If

        ' B92 is the last term of B95.
        B92.Text = StrConv(B92.Text, vbNarrow)
        If Decimal.TryParse(B92.Text, Nothing) = False Then
            B92.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B92
            End If
        Else
            B92.Text = String.Format("{0:###,###,###,##0}", CDec(B92.Text))
        End If

        B325.Text = StrConv(B325.Text, vbNarrow)
        If Decimal.TryParse(B325.Text, Nothing) = False Then
            B325.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B325
            End If
        Else
            B325.Text = String.Format("{0:###,###,###,##0}", CDec(B325.Text))
        End If

        ' B44 is the entered part of B42, and the rest comes from cm.Refer. If B44 fails it
        ' becomes 0, and B42 then carries only the fetched value.
        B44.Text = StrConv(B44.Text, vbNarrow)
        If Decimal.TryParse(B44.Text, Nothing) = False Then
            B44.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B44
            End If
        Else
            B44.Text = String.Format("{0:###,###,###,##0}", CDec(B44.Text))
        End If

        ' B96 starts B100, is added to B102 in B108, and is the left side of B率1's denominator.
        ' When B96 equals B101, B率1 is 0.
        B96.Text = StrConv(B96.Text, vbNarrow)
        If Decimal.TryParse(B96.Text, Nothing) = False Then
            B96.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B96
            End If
        Else
            B96.Text = String.Format("{0:###,###,###,##0}", CDec(B96.Text))
        End If

        ' B97 is subtracted in B100, added to B103 in B109, and is the numerator of B率1. A
        ' negative B97 therefore raises B100.
        B97.Text = StrConv(B97.Text, vbNarrow)
        If Decimal.TryParse(B97.Text, Nothing) = False Then
            B97.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B97
            End If
        Else
            B97.Text = String.Format("{0:###,###,###,##0}", CDec(B97.Text))
        End If

        ' B98 is read only by B110, where it is added to B104.
        B98.Text = StrConv(B98.Text, vbNarrow)
        If Decimal.TryParse(B98.Text, Nothing) = False Then
            B98.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B98
            End If
        Else
            B98.Text = String.Format("{0:###,###,###,##0}", CDec(B98.Text))
        End If

        ' B99 is subtracted in B100 and added to B105 in B111.
        B99.Text = StrConv(B99.Text, vbNarrow)
        If Decimal.TryParse(B99.Text, Nothing) = False Then
            B99.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B99
            End If
        Else
            B99.Text = String.Format("{0:###,###,###,##0}", CDec(B99.Text))
        End If

        ' B101 is added to B107 in B113 and is subtracted from B96 in B率1's denominator. So a B101
        ' close to B96 drives B率1 toward its 999.99 cap.
        B101.Text = StrConv(B101.Text, vbNarrow)
        If Decimal.TryParse(B101.Text, Nothing) = False Then
            B101.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B101
            End If
        Else
            B101.Text = String.Format("{0:###,###,###,##0}", CDec(B101.Text))
        End If

        ' B102 starts B106, is added into B108, and is the left side of B率2's denominator.
        B102.Text = StrConv(B102.Text, vbNarrow)
        If Decimal.TryParse(B102.Text, Nothing) = False Then
            B102.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B102
            End If
        Else
            B102.Text = String.Format("{0:###,###,###,##0}", CDec(B102.Text))
        End If

        ' B103 is subtracted in B106, added into B109, and is the numerator of B率2.
        B103.Text = StrConv(B103.Text, vbNarrow)
        If Decimal.TryParse(B103.Text, Nothing) = False Then
            B103.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B103
            End If
        Else
            B103.Text = String.Format("{0:###,###,###,##0}", CDec(B103.Text))
        End If

        ' B104 is read only by B110.
        B104.Text = StrConv(B104.Text, vbNarrow)
        If Decimal.TryParse(B104.Text, Nothing) = False Then
            B104.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B104
            End If
        Else
            B104.Text = String.Format("{0:###,###,###,##0}", CDec(B104.Text))
        End If

        ' B105 is subtracted in B106 and added into B111.
        B105.Text = StrConv(B105.Text, vbNarrow)
        If Decimal.TryParse(B105.Text, Nothing) = False Then
            B105.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B105
            End If
        Else
            B105.Text = String.Format("{0:###,###,###,##0}", CDec(B105.Text))
        End If

        ' B107 is added into B113 and subtracted from B102 in B率2's denominator.
        B107.Text = StrConv(B107.Text, vbNarrow)
        If Decimal.TryParse(B107.Text, Nothing) = False Then
            B107.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B107
            End If
        Else
            B107.Text = String.Format("{0:###,###,###,##0}", CDec(B107.Text))
        End If

        ' B114 to B117 make up B118: B114 is the base, B115 is subtracted, and B116 and B117 are
        ' added. A negative B115 therefore increases B118.
        B114.Text = StrConv(B114.Text, vbNarrow)
        If Decimal.TryParse(B114.Text, Nothing) = False Then
            B114.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B114
            End If
        Else
            B114.Text = String.Format("{0:###,###,###,##0}", CDec(B114.Text))
        End If

        ' B115 is the only subtracted term of B118.
        B115.Text = StrConv(B115.Text, vbNarrow)
        If Decimal.TryParse(B115.Text, Nothing) = False Then
            B115.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B115
            End If
        Else
            B115.Text = String.Format("{0:###,###,###,##0}", CDec(B115.Text))
        End If

        B116.Text = StrConv(B116.Text, vbNarrow)
        If Decimal.TryParse(B116.Text, Nothing) = False Then
            B116.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B116
            End If
        Else
            B116.Text = String.Format("{0:###,###,###,##0}", CDec(B116.Text))
        End If

        B117.Text = StrConv(B117.Text, vbNarrow)
        If Decimal.TryParse(B117.Text, Nothing) = False Then
            B117.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B117
            End If
        Else
            B117.Text = String.Format("{0:###,###,###,##0}", CDec(B117.Text))
        End If

        ' B119 to B122 feed B123 with the same signs as B114 to B117 in B118.
        B119.Text = StrConv(B119.Text, vbNarrow)
        If Decimal.TryParse(B119.Text, Nothing) = False Then
            B119.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B119
            End If
        Else
            B119.Text = String.Format("{0:###,###,###,##0}", CDec(B119.Text))
        End If

        ' B120 is the subtracted term of B123.
        B120.Text = StrConv(B120.Text, vbNarrow)
        If Decimal.TryParse(B120.Text, Nothing) = False Then
            B120.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B120
            End If
        Else
            B120.Text = String.Format("{0:###,###,###,##0}", CDec(B120.Text))
        End If

        B121.Text = StrConv(B121.Text, vbNarrow)
        If Decimal.TryParse(B121.Text, Nothing) = False Then
            B121.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B121
            End If
        Else
            B121.Text = String.Format("{0:###,###,###,##0}", CDec(B121.Text))
        End If

        B122.Text = StrConv(B122.Text, vbNarrow)
        If Decimal.TryParse(B122.Text, Nothing) = False Then
            B122.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B122
            End If
        Else
            B122.Text = String.Format("{0:###,###,###,##0}", CDec(B122.Text))
        End If

        ' B124 to B127 feed B128. B125 is the subtracted term.
        B124.Text = StrConv(B124.Text, vbNarrow)
        If Decimal.TryParse(B124.Text, Nothing) = False Then
            B124.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B124
            End If
        Else
            B124.Text = String.Format("{0:###,###,###,##0}", CDec(B124.Text))
        End If

        B125.Text = StrConv(B125.Text, vbNarrow)
        If Decimal.TryParse(B125.Text, Nothing) = False Then
            B125.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B125
            End If
        Else
            B125.Text = String.Format("{0:###,###,###,##0}", CDec(B125.Text))
        End If

        B126.Text = StrConv(B126.Text, vbNarrow)
        If Decimal.TryParse(B126.Text, Nothing) = False Then
            B126.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B126
            End If
        Else
            B126.Text = String.Format("{0:###,###,###,##0}", CDec(B126.Text))
        End If

        B127.Text = StrConv(B127.Text, vbNarrow)
        If Decimal.TryParse(B127.Text, Nothing) = False Then
            B127.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B127
            End If
        Else
            B127.Text = String.Format("{0:###,###,###,##0}", CDec(B127.Text))
        End If

        ' B129 to B132 feed B133. B130 is the subtracted term.
        B129.Text = StrConv(B129.Text, vbNarrow)
        If Decimal.TryParse(B129.Text, Nothing) = False Then
            B129.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B129
            End If
        Else
            B129.Text = String.Format("{0:###,###,###,##0}", CDec(B129.Text))
        End If

        B130.Text = StrConv(B130.Text, vbNarrow)
        If Decimal.TryParse(B130.Text, Nothing) = False Then
            B130.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B130
            End If
        Else
            B130.Text = String.Format("{0:###,###,###,##0}", CDec(B130.Text))
        End If

        B131.Text = StrConv(B131.Text, vbNarrow)
        If Decimal.TryParse(B131.Text, Nothing) = False Then
            B131.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B131
            End If
        Else
            B131.Text = String.Format("{0:###,###,###,##0}", CDec(B131.Text))
        End If

        B132.Text = StrConv(B132.Text, vbNarrow)
        If Decimal.TryParse(B132.Text, Nothing) = False Then
            B132.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B132
            End If
        Else
            B132.Text = String.Format("{0:###,###,###,##0}", CDec(B132.Text))
        End If

        ' B134 to B137 feed B138. B135 is the subtracted term.
        B134.Text = StrConv(B134.Text, vbNarrow)
        If Decimal.TryParse(B134.Text, Nothing) = False Then
            B134.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B134
            End If
        Else
            B134.Text = String.Format("{0:###,###,###,##0}", CDec(B134.Text))
        End If

        B135.Text = StrConv(B135.Text, vbNarrow)
        If Decimal.TryParse(B135.Text, Nothing) = False Then
            B135.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B135
            End If
        Else
            B135.Text = String.Format("{0:###,###,###,##0}", CDec(B135.Text))
        End If

        B136.Text = StrConv(B136.Text, vbNarrow)
        If Decimal.TryParse(B136.Text, Nothing) = False Then
            B136.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B136
            End If
        Else
            B136.Text = String.Format("{0:###,###,###,##0}", CDec(B136.Text))
        End If

        B137.Text = StrConv(B137.Text, vbNarrow)
        If Decimal.TryParse(B137.Text, Nothing) = False Then
            B137.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B137
            End If
        Else
            B137.Text = String.Format("{0:###,###,###,##0}", CDec(B137.Text))
        End If

        ' B278 to B281 feed B282. B279 is the subtracted term.
        B278.Text = StrConv(B278.Text, vbNarrow)
        If Decimal.TryParse(B278.Text, Nothing) = False Then
            B278.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B278
            End If
        Else
            B278.Text = String.Format("{0:###,###,###,##0}", CDec(B278.Text))
        End If

        B279.Text = StrConv(B279.Text, vbNarrow)
        If Decimal.TryParse(B279.Text, Nothing) = False Then
            B279.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B279
            End If
        Else
            B279.Text = String.Format("{0:###,###,###,##0}", CDec(B279.Text))
        End If

        B280.Text = StrConv(B280.Text, vbNarrow)
        If Decimal.TryParse(B280.Text, Nothing) = False Then
            B280.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B280
            End If
        Else
            B280.Text = String.Format("{0:###,###,###,##0}", CDec(B280.Text))
        End If

        B281.Text = StrConv(B281.Text, vbNarrow)
        If Decimal.TryParse(B281.Text, Nothing) = False Then
            B281.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B281
            End If
        Else
            B281.Text = String.Format("{0:###,###,###,##0}", CDec(B281.Text))
        End If

        ' B159 to B162 feed B163. B160 is the subtracted term.
        B159.Text = StrConv(B159.Text, vbNarrow)
        If Decimal.TryParse(B159.Text, Nothing) = False Then
            B159.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B159
            End If
        Else
            B159.Text = String.Format("{0:###,###,###,##0}", CDec(B159.Text))
        End If

        B160.Text = StrConv(B160.Text, vbNarrow)
        If Decimal.TryParse(B160.Text, Nothing) = False Then
            B160.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B160
            End If
        Else
            B160.Text = String.Format("{0:###,###,###,##0}", CDec(B160.Text))
        End If

        B161.Text = StrConv(B161.Text, vbNarrow)
        If Decimal.TryParse(B161.Text, Nothing) = False Then
            B161.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B161
            End If
        Else
            B161.Text = String.Format("{0:###,###,###,##0}", CDec(B161.Text))
        End If

        B162.Text = StrConv(B162.Text, vbNarrow)
        If Decimal.TryParse(B162.Text, Nothing) = False Then
            B162.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B162
            End If
        Else
            B162.Text = String.Format("{0:###,###,###,##0}", CDec(B162.Text))
        End If

        ' B139 to B142 feed B143. B140 is the subtracted term.
        B139.Text = StrConv(B139.Text, vbNarrow)
        If Decimal.TryParse(B139.Text, Nothing) = False Then
            B139.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B139
            End If
        Else
            B139.Text = String.Format("{0:###,###,###,##0}", CDec(B139.Text))
        End If

        B140.Text = StrConv(B140.Text, vbNarrow)
        If Decimal.TryParse(B140.Text, Nothing) = False Then
            B140.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B140
            End If
        Else
            B140.Text = String.Format("{0:###,###,###,##0}", CDec(B140.Text))
        End If

        B141.Text = StrConv(B141.Text, vbNarrow)
        If Decimal.TryParse(B141.Text, Nothing) = False Then
            B141.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B141
            End If
        Else
            B141.Text = String.Format("{0:###,###,###,##0}", CDec(B141.Text))
        End If

        B142.Text = StrConv(B142.Text, vbNarrow)
        If Decimal.TryParse(B142.Text, Nothing) = False Then
            B142.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = B142
            End If
        Else
            B142.Text = String.Format("{0:###,###,###,##0}", CDec(B142.Text))
        End If
        '2018/12/19  2018/11/28
        YB7_1.Text = StrConv(YB7_1.Text, vbNarrow)
        ' YB7_1 through YB9_1 are the last boxes tested. One of them receives the focus only when
        ' every box checked earlier passed.
        If Decimal.TryParse(YB7_1.Text, Nothing) = False Then
            YB7_1.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = YB7_1
            End If
        Else
            YB7_1.Text = String.Format("{0:###,###,###,##0}", CDec(YB7_1.Text))
        End If

        YB7_2.Text = StrConv(YB7_2.Text, vbNarrow)
        If Decimal.TryParse(YB7_2.Text, Nothing) = False Then
            YB7_2.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = YB7_2
            End If
        Else
            YB7_2.Text = String.Format("{0:###,###,###,##0}", CDec(YB7_2.Text))
        End If

        YB8_1.Text = StrConv(YB8_1.Text, vbNarrow)
        If Decimal.TryParse(YB8_1.Text, Nothing) = False Then
            YB8_1.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = YB8_1
            End If
        Else
            YB8_1.Text = String.Format("{0:###,###,###,##0}", CDec(YB8_1.Text))
        End If

        YB8_2.Text = StrConv(YB8_2.Text, vbNarrow)
        If Decimal.TryParse(YB8_2.Text, Nothing) = False Then
            YB8_2.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = YB8_2
            End If
        Else
            YB8_2.Text = String.Format("{0:###,###,###,##0}", CDec(YB8_2.Text))
        End If

        YB9_1.Text = StrConv(YB9_1.Text, vbNarrow)
        If Decimal.TryParse(YB9_1.Text, Nothing) = False Then
            YB9_1.Text = 0
            If Check_OK = False Then
                Check_OK = True
                eObj = YB9_1
            End If
        Else
            YB9_1.Text = String.Format("{0:###,###,###,##0}", CDec(YB9_1.Text))
        End If

        '備考
        備考01.Text = cm.StrCut(備考01.Text, 備考01.MaxLength)
        備考02.Text = cm.StrCut(備考02.Text, 備考02.MaxLength)
        備考03.Text = cm.StrCut(備考03.Text, 備考03.MaxLength)

        '金額関連
        B21.Text = String.Format("{0:###,###,###,##0}", CDec(B174.Text) + CDec(B175.Text) + CDec(B220.Text))
        ' B232, B187, B234, B189, B321 and B323 each copy a single box, reformatted. Every total
        ' reads its inputs back from Text with CDec, so a total must be assigned after each total
        ' it uses. B21 (just above) and B22 come before B23, B74 before B80, B80 and B83 before
        ' B85, B297 before B299, and so on down to B41.
        B232.Text = String.Format("{0:###,###,###,##0}", CDec(B231.Text))
        ' B187 is joined with B189 in B190, and B190 feeds B229 together with B304.
        B187.Text = String.Format("{0:###,###,###,##0}", CDec(B186.Text))

        ' For example, B72 = 400 and B73 = 100 give 500. B74 is the only subtotal among the eight
        ' B80 terms; the other seven are entered boxes.
        B74.Text = String.Format("{0:###,###,###,##0}", CDec(B72.Text) + CDec(B73.Text))

        ' B22 mirrors B21 for B176, B177 and B221. For example, 100 + 50 + 150 give 300, the B22
        ' value used in the B23 example below.
        B22.Text = String.Format("{0:###,###,###,##0}", CDec(B176.Text) + CDec(B177.Text) + CDec(B221.Text))
        ' B234 meets B232 in B235 two lines down.
        B234.Text = String.Format("{0:###,###,###,##0}", CDec(B233.Text))
        ' B189 meets B187 in B190 two lines down.
        B189.Text = String.Format("{0:###,###,###,##0}", CDec(B188.Text))

        ' Depends on B21 and B22, both assigned above. Example: B21 = 1,200 and B22 = 300 give
        ' 1,500.
        B23.Text = String.Format("{0:###,###,###,##0}", CDec(B21.Text) + CDec(B22.Text))

        ' For example, B232 = 400 and B234 = 300 give 700. B235 is read again in B244.
        B235.Text = String.Format("{0:###,###,###,##0}", CDec(B232.Text) + CDec(B234.Text))
        ' B190 is read again in B229, where B304 is added.
        B190.Text = String.Format("{0:###,###,###,##0}", CDec(B187.Text) + CDec(B189.Text))
        ' Includes B74 from a few lines up, so that line must stay ahead of this one.
        B80.Text = String.Format("{0:###,###,###,##0}", CDec(B74.Text) + CDec(B75.Text) + CDec(B152.Text) + CDec(B154.Text) + CDec(B77.Text) + CDec(B78.Text) + CDec(B79.Text) + CDec(B246.Text))
        ' B81 must stay ahead of B83, which reads it back as its first term.
        B81.Text = String.Format("{0:###,###,###,##0}", CDec(B305.Text) + CDec(B306.Text))
        ' All four terms are entered boxes, so B297 depends only on the checks above.
        B297.Text = String.Format("{0:###,###,###,##0}", CDec(B294.Text) + CDec(B295.Text) + CDec(B296.Text) + CDec(B473.Text))
        ' Uses B297 from the previous line.
        B299.Text = String.Format("{0:###,###,###,##0}", CDec(B293.Text) + CDec(B297.Text) + CDec(B298.Text) + CDec(B207.Text))
        ' For example, B81 = 1,000, B82 = 200, B156 = 0 and B247 = 50 give 1,250.
        B83.Text = String.Format("{0:###,###,###,##0}", CDec(B81.Text) + CDec(B82.Text) + CDec(B156.Text) + CDec(B247.Text))
        ' Uses B80 and B83 from the lines above, plus B84.
        B85.Text = String.Format("{0:###,###,###,##0}", CDec(B80.Text) + CDec(B83.Text) + CDec(B84.Text))
        ' B309 is the first input of B314 further down.
        B309.Text = String.Format("{0:###,###,###,##0}", CDec(B307.Text) + CDec(B308.Text))
        ' All eight terms are entered boxes and no total, so B300 only has to come before B226.
        B300.Text = String.Format("{0:###,###,###,##0}", CDec(B208.Text) + CDec(B209.Text) + CDec(B474.Text) + CDec(YB4_2.Text) + CDec(B476.Text) + CDec(YB5_2.Text) + CDec(YB6_2.Text) + CDec(B35.Text))
        ' B303 also reads only entered boxes. It must come before B244, which adds it to B235.
        B303.Text = String.Format("{0:###,###,###,##0}", CDec(B301.Text) + CDec(B302.Text) + CDec(B475.Text) + CDec(B477.Text))
        ' B304 is the second input of B229.
        B304.Text = String.Format("{0:###,###,###,##0}", CDec(B210.Text) + CDec(B211.Text))

        ' B312 is the second input of B314.
        B312.Text = String.Format("{0:###,###,###,##0}", CDec(B310.Text) + CDec(B311.Text))
        ' B320 must come before the single-box copy into B321.
        B320.Text = String.Format("{0:###,###,###,##0}", CDec(B318.Text) + CDec(B319.Text))

        ' Uses B309 and B312, both assigned above.
        B314.Text = String.Format("{0:###,###,###,##0}", CDec(B309.Text) + CDec(B312.Text) + CDec(B313.Text))
        ' B321 becomes the first term of B260 below.
        B321.Text = String.Format("{0:###,###,###,##0}", CDec(B320.Text))
        ' B323 becomes the first term of B257 below.
        B323.Text = String.Format("{0:###,###,###,##0}", CDec(B322.Text))
        ' B316 reads only entered boxes. It must still come before B256, which includes it.
        B316.Text = String.Format("{0:###,###,###,##0}", CDec(B90.Text) + CDec(B254.Text) + CDec(B255.Text))

        ' The longer pattern on B226, B256, B40 and B95 prints the same text as the shorter one
        ' for any value, because both group every three digits and show all integer digits. B226
        ' must follow B23, B299 and B300.
        B226.Text = String.Format("{0:#,###,###,###,##0}", CDec(B23.Text) + CDec(B30.Text) + CDec(B299.Text) + CDec(B33.Text) + CDec(B300.Text) + CDec(B37.Text) + CDec(B39.Text))
        ' For example, B235 = 700 and B303 = 300 give 1,000.
        B244.Text = String.Format("{0:###,###,###,##0}", CDec(B235.Text) + CDec(B303.Text))
        ' For example, B190 = 250 and B304 = 50 give 300.
        B229.Text = String.Format("{0:###,###,###,##0}", CDec(B190.Text) + CDec(B304.Text))
        ' Must follow B85, B314 and B316, which it reads back from their text.
        B256.Text = String.Format("{0:#,###,###,###,##0}", CDec(B71.Text) + CDec(B85.Text) + CDec(B314.Text) + CDec(B315.Text) + CDec(B316.Text) + CDec(B317.Text) + CDec(B91.Text) + CDec(B93.Text))
        ' For example, B321 = 900 and B259 = 100 give 1,000.
        B260.Text = String.Format("{0:###,###,###,##0}", CDec(B321.Text) + CDec(B259.Text))
        ' B257 takes the copied B323 plus B201, in the same way B260 uses B321.
        B257.Text = String.Format("{0:###,###,###,##0}", CDec(B323.Text) + CDec(B201.Text))

        ' Must follow B226.
        B40.Text = String.Format("{0:#,###,###,###,##0}", CDec(B226.Text) + CDec(B36.Text) + CDec(B38.Text))
        ' Must follow B256.
        B95.Text = String.Format("{0:#,###,###,###,##0}", CDec(B256.Text) + CDec(B185.Text) + CDec(B94.Text) + CDec(B92.Text))
        ' May be negative. Example: B40 = 5,000 and B95 = 3,200 give 1,800, and the reverse gives
        ' -1,800, which B43 below treats differently in one case.
        B41.Text = String.Format("{0:###,###,###,##0}", CDec(B40.Text) - CDec(B95.Text))

        ' B44 is added to a value obtained through cm.Refer. The condition is built with NENDO and
        ' 前月 as quoted text, with any single quote doubled, and TCD and HCD as numbers through
        ' Val. Val turns non-numeric TCD or HCD text into 0 rather than inserting that text.
        B42.Text = String.Format("{0:###,###,###,##0}", CDec(B44.Text) + cm.Refer("GETUB0", "G0B042", "NENDO='" & NENDO.Text.Replace("'", "''") & "' and TUKI='" & 前月.Text.Replace("'", "''") & "' and TCD=" & Val(TCD.Text) & " and HCD=" & Val(HCD.Text), ""))
        ' NENDO must have at least 4 characters and TUKI at least 7, or a Substring call throws.
        ' And is not short-circuit, so both Substring calls run every time. IIf evaluates all its
        ' arguments, so B41 and B42 must already hold numbers. When the first four characters of
        ' NENDO and TUKI differ and characters six and seven of TUKI are "05", a negative B41
        ' gives 0 and B42 is ignored. A non-negative B41 gives B41 plus B42. In every other case
        ' B43 is simply B41 plus B42. With the condition true, B41 = -300 gives 0, and B41 = 500
        ' with B42 = 200 gives 700. With the condition false, B41 = -300 with B42 = 200 gives
        ' -100.
        B43.Text = String.Format("{0:###,###,###,##0}", IIf(NENDO.Text.Substring(0, 4) <> TUKI.Text.Substring(0, 4) And TUKI.Text.Substring(5, 2) = "05", IIf(CDec(B41.Text) < 0, 0, CDec(B41.Text) + CDec(B42.Text)), CDec(B41.Text) + CDec(B42.Text)))

        ' B100 is B96 minus B97 and B99. For example, 1,000 - 600 - 100 = 300. B106 on the next
        ' line does the same for B102, B103 and B105.
        B100.Text = String.Format("{0:###,###,###,##0}", CDec(B96.Text) - CDec(B97.Text) - CDec(B99.Text))
        ' For example, B102 = 500, B103 = 300 and B105 = 150 give 50, which is the B106 used in
        ' the B112 example.
        B106.Text = String.Format("{0:###,###,###,##0}", CDec(B102.Text) - CDec(B103.Text) - CDec(B105.Text))
        ' B108 to B113 add the two columns pairwise: B96 to B101 with B102 to B107. Because B100
        ' and B106 are plain differences, B112 equals B108 - B109 - B111. For example, B100 = 300
        ' and B106 = 50 give B112 = 350.
        B108.Text = String.Format("{0:###,###,###,##0}", CDec(B96.Text) + CDec(B102.Text))
        ' B109 is the numerator of B率3 below, and B108 together with B113 forms its denominator.
        B109.Text = String.Format("{0:###,###,###,##0}", CDec(B97.Text) + CDec(B103.Text))
        ' For example, B98 = 70 and B104 = 30 give 100.
        B110.Text = String.Format("{0:###,###,###,##0}", CDec(B98.Text) + CDec(B104.Text))
        ' B111 adds the two amounts that B100 and B106 subtract last.
        B111.Text = String.Format("{0:###,###,###,##0}", CDec(B99.Text) + CDec(B105.Text))
        B112.Text = String.Format("{0:###,###,###,##0}", CDec(B100.Text) + CDec(B106.Text))
        ' B113 is subtracted from B108 in the denominator of B率3.
        B113.Text = String.Format("{0:###,###,###,##0}", CDec(B101.Text) + CDec(B107.Text))

        ' Each line here and in the next block takes the first box, subtracts the second, and adds
        ' the third and fourth. For example, 1,000 - 400 + 50 + 20 = 670.
        B118.Text = String.Format("{0:###,###,###,##0}", CDec(B114.Text) - CDec(B115.Text) + CDec(B116.Text) + CDec(B117.Text))
        ' For example, B119 = 800, B120 = 300, B121 = 0 and B122 = 40 give 540.
        B123.Text = String.Format("{0:###,###,###,##0}", CDec(B119.Text) - CDec(B120.Text) + CDec(B121.Text) + CDec(B122.Text))
        ' Same form, fed by B124 to B127.
        B128.Text = String.Format("{0:###,###,###,##0}", CDec(B124.Text) - CDec(B125.Text) + CDec(B126.Text) + CDec(B127.Text))
        ' Same form, fed by B129 to B132.
        B133.Text = String.Format("{0:###,###,###,##0}", CDec(B129.Text) - CDec(B130.Text) + CDec(B131.Text) + CDec(B132.Text))
        ' Same form, fed by B134 to B137.
        B138.Text = String.Format("{0:###,###,###,##0}", CDec(B134.Text) - CDec(B135.Text) + CDec(B136.Text) + CDec(B137.Text))

        ' Same pattern as the block above, for B278 to B281, B159 to B162 and B139 to B142.
        B282.Text = String.Format("{0:###,###,###,##0}", CDec(B278.Text) - CDec(B279.Text) + CDec(B280.Text) + CDec(B281.Text))
        ' Same form, fed by B159 to B162.
        B163.Text = String.Format("{0:###,###,###,##0}", CDec(B159.Text) - CDec(B160.Text) + CDec(B161.Text) + CDec(B162.Text))
        ' Same form, fed by B139 to B142.
        B143.Text = String.Format("{0:###,###,###,##0}", CDec(B139.Text) - CDec(B140.Text) + CDec(B141.Text) + CDec(B142.Text))

        '売上高最終仕入原価率の試算;
        B率1.Text = String.Format("{0:##0.00}", IIf((Val(HCD.Text.Replace(",", "")) = 0 Or Val(HCD.Text.Replace(",", "")) = 888 Or Val(HCD.Text.Replace(",", "")) = 999), 0, IIf(Val(B96.Text.Replace(",", "")) - Val(B101.Text.Replace(",", "")) = 0, 0, IIf(((Val(B97.Text.Replace(",", "")) / (Val(B96.Text.Replace(",", "")) - Val(B101.Text.Replace(",", "")))) * 100).ToString("000000000000.00") > 999.99, 999.99, (Val(B97.Text.Replace(",", "")) / (Val(B96.Text.Replace(",", "")) - Val(B101.Text.Replace(",", "")))) * 100))))
        ' The line above is B97 / (B96 - B101) × 100, shown with two decimals. Commas are removed
        ' before each Val call because Val stops at the first character it can't read, so
        ' Val("1,234") alone would give 1. The result is 0 when HCD is 0, 888 or 999, or when B96
        ' - B101 is 0. A positive result over 999.99 is capped there. Example: B96 = 1,000, B101 =
        ' 200 and B97 = 600 give 600 / 800 × 100 = 75.00. This line then replaces any text whose
        ' magnitude is over 999.99, negative values included, with "999.99". For example, -1234.50
        ' becomes 999.99, so the box never shows more than three integer digits.
        B率1.Text = IIf(Math.Abs(Val(B率1.Text)) > 999.99, "999.99", B率1.Text)

        '売上高売上原価率の試算
        B率2.Text = String.Format("{0:##0.00}", IIf((Val(HCD.Text.Replace(",", "")) = 0 Or Val(HCD.Text.Replace(",", "")) = 888 Or Val(HCD.Text.Replace(",", "")) = 999), 0, IIf(Val(B102.Text.Replace(",", "")) - Val(B107.Text.Replace(",", "")) = 0, 0, IIf(((Val(B103.Text.Replace(",", "")) / (Val(B102.Text.Replace(",", "")) - Val(B107.Text.Replace(",", "")))) * 100).ToString("000000000000.00") > 999.99, 999.99, (Val(B103.Text.Replace(",", "")) / (Val(B102.Text.Replace(",", "")) - Val(B107.Text.Replace(",", "")))) * 100))))
        ' Same rules as B率1, but the ratio is B103 / (B102 - B107) × 100. For example, B102 =
        ' 2,000, B107 = 0 and B103 = 500 give 25.00. It is 0 for HCD 0, 888 or 999 or a zero
        ' denominator, and capped at 999.99 by magnitude on the next line.
        B率2.Text = IIf(Math.Abs(Val(B率2.Text)) > 999.99, "999.99", B率2.Text)

        '流通代行　売上高売上原価率の試算
        B率3.Text = String.Format("{0:##0.00}", IIf((Val(HCD.Text.Replace(",", "")) = 0 Or Val(HCD.Text.Replace(",", "")) = 888 Or Val(HCD.Text.Replace(",", "")) = 999), 0, IIf(Val(B108.Text.Replace(",", "")) - Val(B113.Text.Replace(",", "")) = 0, 0, IIf(((Val(B109.Text.Replace(",", "")) / (Val(B108.Text.Replace(",", "")) - Val(B113.Text.Replace(",", "")))) * 100).ToString("000000000000.00") > 999.99, 999.99, (Val(B109.Text.Replace(",", "")) / (Val(B108.Text.Replace(",", "")) - Val(B113.Text.Replace(",", "")))) * 100))))
        ' Same rules again, using the combined figures B109 / (B108 - B113) × 100. B108, B109 and
        ' B113 are assigned further up and are read back here as formatted text with the commas
        ' removed. For example, B108 = 3,000, B113 = 200 and B109 = 1,100 give 1100 / 2800 × 100 =
        ' 39.29.
        B率3.Text = IIf(Math.Abs(Val(B率3.Text)) > 999.99, "999.99", B率3.Text)

        ' Check_OK is True when at least one box failed the numeric test, and it stays True once
        ' set. eObj is then never Nothing, because both are assigned in the same block. Every
        ' total and ratio above was already rewritten using 0 for the failed boxes, so the user
        ' sees recomputed figures next to the message. False tells the caller that input needs
        ' review. True is returned only when every checked box held a number.
        If Check_OK = True Then
            ' JMsgBox is called once per call of this method, however many boxes failed.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' Sets the cursor on the first box that failed, so the user lands on the earliest one
            ' in check order, even if later boxes failed too.
            eObj.Focus()
            Return False
        Else
            Return True
        End If

    End Function

End Class
