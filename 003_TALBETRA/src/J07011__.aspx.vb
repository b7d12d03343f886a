' Checks and normalizes the numeric text boxes on this page, as part of the page class J07011画.
' Each box is converted to half-width characters and tested as a Decimal. A valid box is rewritten
' as a grouped whole number; an invalid box is reset to 0. A single flag and a single text box
' reference record whether any box failed and which failing box came first in the check order.
' Every box is processed even after a failure, and only then does that shared state decide between
' showing a message, setting focus and returning False, or returning True.
Imports System.Data.SqlClient
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports TALBETRA.Utility

Partial Public Class J07011画

    Inherits System.Web.UI.Page


#Region "CheckFunction"

    ''' <summary>
    ''' 入力項目のチェック
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Gamen_Check() As Boolean

        ' Starts False and becomes True at the first field that fails to parse. Later failures
        ' leave it True, so after the last block it tells whether any field in the whole set was
        ' invalid.
        Dim iJFlag As Boolean = False                       'エラーフラグ
        ' Holds only the first failing text box, because it is assigned only inside branches
        ' guarded by iJFlag = False. It stays Nothing when every field parses, and it is read only
        ' when iJFlag is True.
        Dim oError_Object As TextBox = Nothing              'エラーオブジェクト

        ' Full-width digits, signs and commas are converted to half-width first, so Decimal.TryParse and
        ' Decimal.Parse see ordinary characters. The converted text is written back to the field
        ' even when the value then proves invalid.
        J0011.Text = StrConv(J0011.Text, VbStrConv.Narrow, 0)

        ' An empty field fails Decimal.TryParse, so it is treated like any other invalid entry and reset
        ' to 0. Text already formatted by an earlier pass, such as "1,234", still passes.
        ' Decimal.Parse accepts group separators, so running the check again leaves valid values
        ' as they are.
        If Not (Decimal.TryParse(J0011.Text, Nothing)) Then
            ' The Integer 0 is implicitly converted to the text "0". That text is itself a valid
            ' number, so if the check runs again this field is formatted as "0" and no longer
            ' counts as an error.
            J0011.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                ' The flag and the error box are set together, so whenever iJFlag is True,
                ' oError_Object already refers to a text box.
                iJFlag = True
                ' J0011 is checked first, so it becomes the error box whenever it is invalid,
                ' whatever happens in later fields.
                oError_Object = J0011
            End If
        Else

            ' The format has no decimal point, so any fraction is rounded away. The final 0
            ' placeholder makes zero print as "0" rather than an empty string. For example,
            ' 1234567 becomes "1,234,567" and 1234.4 becomes "1,234". CDec parses the text a
            ' second time because the value found by Decimal.TryParse is discarded.
            J0011.Text = String.Format("{0:###,###,###,##0}", CDec(J0011.Text))
        End If

        ' Same narrowing as for J0011: for example, full-width "１２３４" becomes "1234" here and is
        ' then shown as "1,234".
        J0012.Text = StrConv(J0012.Text, VbStrConv.Narrow, 0)

        ' Decimal.TryParse uses the default number style and the current culture. Leading or
        ' trailing signs, surrounding white space, one decimal point and group separators are
        ' accepted. An exponent such as "1e3" is rejected, so this field is reset to 0.
        If Not (Decimal.TryParse(J0012.Text, Nothing)) Then
            ' Whatever the user typed is replaced here. After the call, only the message and the
            ' focus show that this field was wrong.
            J0012.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                ' J0012 can become the error box only if J0011 parsed, because a failure in J0011
                ' has already set the flag.
                iJFlag = True
                oError_Object = J0012
            End If
        Else

            ' A negative entry keeps its sign: "-7" stays "-7", and "-12345" becomes "-12,345".
            J0012.Text = String.Format("{0:###,###,###,##0}", CDec(J0012.Text))
        End If

        J0014.Text = StrConv(J0014.Text, VbStrConv.Narrow, 0)

        ' Text beyond the Decimal range, such as a 1 followed by 29 zeros, also fails the parse.
        ' It is replaced by 0 instead of raising an exception.
        If Not (Decimal.TryParse(J0014.Text, Nothing)) Then
            ' Every failing field is reset, not just the first. After a call with several bad
            ' entries, each of them shows 0 while focus goes only to the earliest.
            J0014.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0014
            End If
        Else

            ' A fraction is lost on screen: "12.3" is shown as "12". That rounded text is what the
            ' field holds afterwards.
            J0014.Text = String.Format("{0:###,###,###,##0}", CDec(J0014.Text))
        End If

        J0015.Text = StrConv(J0015.Text, VbStrConv.Narrow, 0)

        If Not (Decimal.TryParse(J0015.Text, Nothing)) Then
            J0015.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0015
            End If
        Else

            J0015.Text = String.Format("{0:###,###,###,##0}", CDec(J0015.Text))
        End If

        J0016.Text = StrConv(J0016.Text, VbStrConv.Narrow, 0)

        If Not (Decimal.TryParse(J0016.Text, Nothing)) Then
            J0016.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0016
            End If
        Else

            J0016.Text = String.Format("{0:###,###,###,##0}", CDec(J0016.Text))
        End If

        J0017.Text = StrConv(J0017.Text, VbStrConv.Narrow, 0)

        If Not (Decimal.TryParse(J0017.Text, Nothing)) Then
            J0017.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0017
            End If
        Else

            J0017.Text = String.Format("{0:###,###,###,##0}", CDec(J0017.Text))
        End If

        ' The blocks run in a fixed order, J0011 to J0017 and then J0031 onward. That order alone
        ' decides which invalid field gets focus, so a new block should be placed where its
        ' priority belongs.
        J0031.Text = StrConv(J0031.Text, VbStrConv.Narrow, 0)

        If Not (Decimal.TryParse(J0031.Text, Nothing)) Then
            J0031.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0031
            End If
        Else

            ' When adding a field, copy the whole block: the narrowing, the parse, the reset, the
            ' guarded flag and error assignment, and the formatting. Leaving out the guard would
            ' move focus to the last failing field instead of the first.
            J0031.Text = String.Format("{0:###,###,###,##0}", CDec(J0031.Text))
        End If

        J0032.Text = StrConv(J0032.Text, VbStrConv.Narrow, 0)

        If Not (Decimal.TryParse(J0032.Text, Nothing)) Then
            J0032.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0032
            End If
        Else

            J0032.Text = String.Format("{0:###,###,###,##0}", CDec(J0032.Text))
        End If

        J0034.Text = StrConv(J0034.Text, VbStrConv.Narrow, 0)

        If Not (Decimal.TryParse(J0034.Text, Nothing)) Then
            J0034.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0034
            End If
        Else

            J0034.Text = String.Format("{0:###,###,###,##0}", CDec(J0034.Text))
        End If

        J0035.Text = StrConv(J0035.Text, VbStrConv.Narrow, 0)

        If Not (Decimal.TryParse(J0035.Text, Nothing)) Then
            J0035.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0035
            End If
        Else

            J0035.Text = String.Format("{0:###,###,###,##0}", CDec(J0035.Text))
        End If

        J0036.Text = StrConv(J0036.Text, VbStrConv.Narrow, 0)

        If Not (Decimal.TryParse(J0036.Text, Nothing)) Then
            J0036.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0036
            End If
        Else

            J0036.Text = String.Format("{0:###,###,###,##0}", CDec(J0036.Text))
        End If

        J0037.Text = StrConv(J0037.Text, VbStrConv.Narrow, 0)

        If Not (Decimal.TryParse(J0037.Text, Nothing)) Then
            J0037.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0037
            End If
        Else

            J0037.Text = String.Format("{0:###,###,###,##0}", CDec(J0037.Text))
        End If

        ' StrConv with LocaleID 0 uses the locale of the current culture for the width conversion.
        J0051.Text = StrConv(J0051.Text, VbStrConv.Narrow, 0)

        If Not (Decimal.TryParse(J0051.Text, Nothing)) Then
            J0051.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0051
            End If
        Else

            J0051.Text = String.Format("{0:###,###,###,##0}", CDec(J0051.Text))
        End If

        J0052.Text = StrConv(J0052.Text, VbStrConv.Narrow, 0)

        If Not (Decimal.TryParse(J0052.Text, Nothing)) Then
            J0052.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0052
            End If
        Else

            J0052.Text = String.Format("{0:###,###,###,##0}", CDec(J0052.Text))
        End If

        J0054.Text = StrConv(J0054.Text, VbStrConv.Narrow, 0)

        ' The numbers exist only as text in these boxes. Code that reads them later gets strings
        ' such as "1,234", not bare digits.
        If Not (Decimal.TryParse(J0054.Text, Nothing)) Then
            J0054.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0054
            End If
        Else

            J0054.Text = String.Format("{0:###,###,###,##0}", CDec(J0054.Text))
        End If

        J0055.Text = StrConv(J0055.Text, VbStrConv.Narrow, 0)

        If Not (Decimal.TryParse(J0055.Text, Nothing)) Then
            J0055.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0055
            End If
        Else

            J0055.Text = String.Format("{0:###,###,###,##0}", CDec(J0055.Text))
        End If

        J0056.Text = StrConv(J0056.Text, VbStrConv.Narrow, 0)

        If Not (Decimal.TryParse(J0056.Text, Nothing)) Then
            J0056.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0056
            End If
        Else

            J0056.Text = String.Format("{0:###,###,###,##0}", CDec(J0056.Text))
        End If

        J0057.Text = StrConv(J0057.Text, VbStrConv.Narrow, 0)

        If Not (Decimal.TryParse(J0057.Text, Nothing)) Then
            J0057.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0057
            End If
        Else

            J0057.Text = String.Format("{0:###,###,###,##0}", CDec(J0057.Text))
        End If

        J0071.Text = StrConv(J0071.Text, VbStrConv.Narrow, 0)

        ' The J0071 row covers suffixes 1, 2, 5 and 6, while the J0011 row also covers 4 and 7.
        ' Keep this in mind when matching blocks to fields.
        If Not (Decimal.TryParse(J0071.Text, Nothing)) Then
            J0071.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0071
            End If
        Else

            J0071.Text = String.Format("{0:###,###,###,##0}", CDec(J0071.Text))
        End If

        J0072.Text = StrConv(J0072.Text, VbStrConv.Narrow, 0)

        If Not (Decimal.TryParse(J0072.Text, Nothing)) Then
            J0072.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0072
            End If
        Else

            J0072.Text = String.Format("{0:###,###,###,##0}", CDec(J0072.Text))
        End If

        J0075.Text = StrConv(J0075.Text, VbStrConv.Narrow, 0)

        If Not (Decimal.TryParse(J0075.Text, Nothing)) Then
            J0075.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0075
            End If
        Else

            J0075.Text = String.Format("{0:###,###,###,##0}", CDec(J0075.Text))
        End If

        J0076.Text = StrConv(J0076.Text, VbStrConv.Narrow, 0)

        If Not (Decimal.TryParse(J0076.Text, Nothing)) Then
            J0076.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0076
            End If
        Else

            J0076.Text = String.Format("{0:###,###,###,##0}", CDec(J0076.Text))
        End If

        J0091.Text = StrConv(J0091.Text, VbStrConv.Narrow, 0)

        If Not (Decimal.TryParse(J0091.Text, Nothing)) Then
            J0091.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0091
            End If
        Else

            J0091.Text = String.Format("{0:###,###,###,##0}", CDec(J0091.Text))
        End If

        J0092.Text = StrConv(J0092.Text, VbStrConv.Narrow, 0)

        If Not (Decimal.TryParse(J0092.Text, Nothing)) Then
            J0092.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0092
            End If
        Else

            J0092.Text = String.Format("{0:###,###,###,##0}", CDec(J0092.Text))
        End If

        J0095.Text = StrConv(J0095.Text, VbStrConv.Narrow, 0)

        If Not (Decimal.TryParse(J0095.Text, Nothing)) Then
            J0095.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0095
            End If
        Else

            J0095.Text = String.Format("{0:###,###,###,##0}", CDec(J0095.Text))
        End If

        J0096.Text = StrConv(J0096.Text, VbStrConv.Narrow, 0)

        If Not (Decimal.TryParse(J0096.Text, Nothing)) Then
            J0096.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0096
            End If
        Else

            J0096.Text = String.Format("{0:###,###,###,##0}", CDec(J0096.Text))
        End If

        J0111.Text = StrConv(J0111.Text, VbStrConv.Narrow, 0)

        If Not (Decimal.TryParse(J0111.Text, Nothing)) Then
            J0111.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0111
            End If
        Else

            ' A currency symbol is not accepted by the default number style, so "$500" fails and
            ' this field is reset to 0.
            J0111.Text = String.Format("{0:###,###,###,##0}", CDec(J0111.Text))
        End If

        J0112.Text = StrConv(J0112.Text, VbStrConv.Narrow, 0)

        If Not (Decimal.TryParse(J0112.Text, Nothing)) Then
            J0112.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0112
            End If
        Else

            J0112.Text = String.Format("{0:###,###,###,##0}", CDec(J0112.Text))
        End If

        J0115.Text = StrConv(J0115.Text, VbStrConv.Narrow, 0)

        If Not (Decimal.TryParse(J0115.Text, Nothing)) Then
            J0115.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0115
            End If
        Else

            J0115.Text = String.Format("{0:###,###,###,##0}", CDec(J0115.Text))
        End If

        J0116.Text = StrConv(J0116.Text, VbStrConv.Narrow, 0)

        If Not (Decimal.TryParse(J0116.Text, Nothing)) Then
            J0116.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0116
            End If
        Else

            J0116.Text = String.Format("{0:###,###,###,##0}", CDec(J0116.Text))
        End If

        J0131.Text = StrConv(J0131.Text, VbStrConv.Narrow, 0)

        ' Parentheses used to mark a negative number are not accepted either, so "(500)" is reset
        ' to 0.
        If Not (Decimal.TryParse(J0131.Text, Nothing)) Then
            J0131.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0131
            End If
        Else

            J0131.Text = String.Format("{0:###,###,###,##0}", CDec(J0131.Text))
        End If

        J0132.Text = StrConv(J0132.Text, VbStrConv.Narrow, 0)

        If Not (Decimal.TryParse(J0132.Text, Nothing)) Then
            J0132.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0132
            End If
        Else

            J0132.Text = String.Format("{0:###,###,###,##0}", CDec(J0132.Text))
        End If

        J0134.Text = StrConv(J0134.Text, VbStrConv.Narrow, 0)

        If Not (Decimal.TryParse(J0134.Text, Nothing)) Then
            J0134.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0134
            End If
        Else

            J0134.Text = String.Format("{0:###,###,###,##0}", CDec(J0134.Text))
        End If

        J0135.Text = StrConv(J0135.Text, VbStrConv.Narrow, 0)

        If Not (Decimal.TryParse(J0135.Text, Nothing)) Then
            J0135.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0135
            End If
        Else

            J0135.Text = String.Format("{0:###,###,###,##0}", CDec(J0135.Text))
        End If

        J0136.Text = StrConv(J0136.Text, VbStrConv.Narrow, 0)

        If Not (Decimal.TryParse(J0136.Text, Nothing)) Then
            J0136.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0136
            End If
        Else

            J0136.Text = String.Format("{0:###,###,###,##0}", CDec(J0136.Text))
        End If

        J0137.Text = StrConv(J0137.Text, VbStrConv.Narrow, 0)

        If Not (Decimal.TryParse(J0137.Text, Nothing)) Then
            J0137.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0137
            End If
        Else

            ' Grouping applies to the whole integer part, not only the placeholders shown. For
            ' example, 1234567890123 is formatted as "1,234,567,890,123".
            J0137.Text = String.Format("{0:###,###,###,##0}", CDec(J0137.Text))
        End If

        J0141.Text = StrConv(J0141.Text, VbStrConv.Narrow, 0)

        If Not (Decimal.TryParse(J0141.Text, Nothing)) Then
            J0141.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0141
            End If
        Else

            J0141.Text = String.Format("{0:###,###,###,##0}", CDec(J0141.Text))
        End If

        J0142.Text = StrConv(J0142.Text, VbStrConv.Narrow, 0)

        If Not (Decimal.TryParse(J0142.Text, Nothing)) Then
            J0142.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0142
            End If
        Else

            J0142.Text = String.Format("{0:###,###,###,##0}", CDec(J0142.Text))
        End If

        J0144.Text = StrConv(J0144.Text, VbStrConv.Narrow, 0)

        If Not (Decimal.TryParse(J0144.Text, Nothing)) Then
            J0144.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0144
            End If
        Else

            J0144.Text = String.Format("{0:###,###,###,##0}", CDec(J0144.Text))
        End If

        J0145.Text = StrConv(J0145.Text, VbStrConv.Narrow, 0)

        If Not (Decimal.TryParse(J0145.Text, Nothing)) Then
            J0145.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0145
            End If
        Else

            J0145.Text = String.Format("{0:###,###,###,##0}", CDec(J0145.Text))
        End If

        J0146.Text = StrConv(J0146.Text, VbStrConv.Narrow, 0)

        If Not (Decimal.TryParse(J0146.Text, Nothing)) Then
            J0146.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0146
            End If
        Else

            J0146.Text = String.Format("{0:###,###,###,##0}", CDec(J0146.Text))
        End If

        J0147.Text = StrConv(J0147.Text, VbStrConv.Narrow, 0)

        If Not (Decimal.TryParse(J0147.Text, Nothing)) Then
            J0147.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0147
            End If
        Else

            J0147.Text = String.Format("{0:###,###,###,##0}", CDec(J0147.Text))
        End If

        J0161.Text = StrConv(J0161.Text, VbStrConv.Narrow, 0)

        ' As in every block, narrowing is written back before the parse. A value that only parses
        ' after conversion, such as full-width "－５", is accepted as -5.
        If Not (Decimal.TryParse(J0161.Text, Nothing)) Then
            J0161.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0161
            End If
        Else

            J0161.Text = String.Format("{0:###,###,###,##0}", CDec(J0161.Text))
        End If

        J0162.Text = StrConv(J0162.Text, VbStrConv.Narrow, 0)

        If Not (Decimal.TryParse(J0162.Text, Nothing)) Then
            J0162.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0162
            End If
        Else

            J0162.Text = String.Format("{0:###,###,###,##0}", CDec(J0162.Text))
        End If

        J0165.Text = StrConv(J0165.Text, VbStrConv.Narrow, 0)

        If Not (Decimal.TryParse(J0165.Text, Nothing)) Then
            J0165.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0165
            End If
        Else

            J0165.Text = String.Format("{0:###,###,###,##0}", CDec(J0165.Text))
        End If

        J0166.Text = StrConv(J0166.Text, VbStrConv.Narrow, 0)

        If Not (Decimal.TryParse(J0166.Text, Nothing)) Then
            J0166.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0166
            End If
        Else

            J0166.Text = String.Format("{0:###,###,###,##0}", CDec(J0166.Text))
        End If

        J0167.Text = StrConv(J0167.Text, VbStrConv.Narrow, 0)

        If Not (Decimal.TryParse(J0167.Text, Nothing)) Then
            J0167.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0167
            End If
        Else

            J0167.Text = String.Format("{0:###,###,###,##0}", CDec(J0167.Text))
        End If

        J0171.Text = StrConv(J0171.Text, VbStrConv.Narrow, 0)

        ' The decimal point and group separator come from the current culture, through both
        ' Decimal.TryParse and the format string. The same input can therefore be read and shown
        ' differently under another culture.
        If Not (Decimal.TryParse(J0171.Text, Nothing)) Then
            J0171.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0171
            End If
        Else

            J0171.Text = String.Format("{0:###,###,###,##0}", CDec(J0171.Text))
        End If

        J0172.Text = StrConv(J0172.Text, VbStrConv.Narrow, 0)

        If Not (Decimal.TryParse(J0172.Text, Nothing)) Then
            J0172.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0172
            End If
        Else

            J0172.Text = String.Format("{0:###,###,###,##0}", CDec(J0172.Text))
        End If

        J0175.Text = StrConv(J0175.Text, VbStrConv.Narrow, 0)

        If Not (Decimal.TryParse(J0175.Text, Nothing)) Then
            J0175.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0175
            End If
        Else

            J0175.Text = String.Format("{0:###,###,###,##0}", CDec(J0175.Text))
        End If

        J0176.Text = StrConv(J0176.Text, VbStrConv.Narrow, 0)

        If Not (Decimal.TryParse(J0176.Text, Nothing)) Then
            J0176.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0176
            End If
        Else

            J0176.Text = String.Format("{0:###,###,###,##0}", CDec(J0176.Text))
        End If

        J0177.Text = StrConv(J0177.Text, VbStrConv.Narrow, 0)

        ' J0177 is checked last, so it becomes the error box only when it is the only invalid
        ' field.
        If Not (Decimal.TryParse(J0177.Text, Nothing)) Then
            J0177.Text = 0
            'エラーフラグがFalseであれば
            If iJFlag = False Then
                iJFlag = True
                oError_Object = J0177
            End If
        Else

            J0177.Text = String.Format("{0:###,###,###,##0}", CDec(J0177.Text))
        End If

        'エラーフラグがTrueであればエラー
        If iJFlag = True Then
            ' The message is shown once per call, however many fields failed. Its title and text
            ' are fixed, so it does not name the field; the focused box is the only pointer to it.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' In ASP.NET, Control.Focus asks the page to give this box client focus when the
            ' response is rendered. oError_Object cannot be Nothing here, because it was set in
            ' the same branch that set iJFlag.
            oError_Object.Focus()
            ' False is returned after all fields have already been rewritten. The page therefore
            ' shows the reset zeros and the newly formatted values together.
            Return False
        End If

        ' This is reached only when every field parsed. Each field now holds its grouped
        ' whole-number text, with any fraction rounded away.
        Return True

    End Function

#End Region


End Class
