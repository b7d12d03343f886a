' Fills one report page's display controls from a single ODBC row and includes an input-check
' routine that gates on an error flag. Gamen_Set copies each column named tb1_ plus a control's ID
' into that control's Text. Amounts are shown with thousands separators, ratio columns with eight
' decimals, and null columns as "0". It then stores the row's update-check value in the page-level
' gupdchk array and in Session. Gamen_Check returns True unless its error flag is nonzero, in
' which case it shows a message and focuses the recorded text box.
Imports System
Imports System.Data.Odbc
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Microsoft.Reporting.WebForms

Partial Public Class J090122画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' 画面セット
    ''' </summary>
    ''' <remarks>帳票表示明細にデータをセットする</remarks>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean
        '貸借対照表
        J0211.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0211")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0211")), "0"))
        ' Each control reads the column of the same ID prefixed with tb1_. The reader must already
        ' be positioned on a row, and a missing column name makes the indexer throw. IIf evaluates
        ' both arguments, so the format call runs even for a null column, and its result is
        ' discarded in favour of "0". For example, 1234567 formats as "1,234,567" and -1500 as
        ' "-1,500"; a stored 0 gives "0", the same as a null.
        J0212.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0212")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0212")), "0"))
        J0213.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0213")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0213")), "0"))
        J0214.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0214")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0214")), "0"))
        J0221.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0221")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0221")), "0"))
        J0222.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0222")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0222")), "0"))
        J0223.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0223")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0223")), "0"))
        J0224.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0224")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0224")), "0"))
        J0231.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0231")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0231")), "0"))
        J0232.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0232")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0232")), "0"))
        J0233.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0233")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0233")), "0"))
        J0234.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0234")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0234")), "0"))
        ' Columns whose last-but-one digit is 4 use a fixed eight-decimal pattern without
        ' grouping. For example, 0.125 shows as "0.12500000", but a null still shows the bare "0"
        ' rather than "0.00000000".
        J0241.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0241")), String.Format("{0:###0.00000000}", Rd("tb1_J0241")), "0"))
        J0242.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0242")), String.Format("{0:###0.00000000}", Rd("tb1_J0242")), "0"))
        J0243.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0243")), String.Format("{0:###0.00000000}", Rd("tb1_J0243")), "0"))
        J0244.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0244")), String.Format("{0:###0.00000000}", Rd("tb1_J0244")), "0"))
        ' The digit-5 group goes back to the integer pattern with separators, the same format as
        ' the first three groups.
        J0251.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0251")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0251")), "0"))
        J0252.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0252")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0252")), "0"))
        J0253.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0253")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0253")), "0"))
        J0254.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0254")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0254")), "0"))
        ' The J03 block repeats the J02 layout exactly: groups 1 to 3 are amounts, group 4 uses
        ' eight decimals and group 5 is an amount, so a new column should follow the same position
        ' rules.
        J0311.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0311")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0311")), "0"))
        J0312.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0312")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0312")), "0"))
        J0313.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0313")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0313")), "0"))
        J0314.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0314")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0314")), "0"))
        J0321.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0321")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0321")), "0"))
        J0322.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0322")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0322")), "0"))
        J0323.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0323")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0323")), "0"))
        J0324.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0324")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0324")), "0"))
        J0331.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0331")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0331")), "0"))
        J0332.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0332")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0332")), "0"))
        J0333.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0333")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0333")), "0"))
        J0334.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0334")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0334")), "0"))
        ' Same eight-decimal ratio pattern as the J024x group; null gives "0".
        J0341.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0341")), String.Format("{0:###0.00000000}", Rd("tb1_J0341")), "0"))
        J0342.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0342")), String.Format("{0:###0.00000000}", Rd("tb1_J0342")), "0"))
        J0343.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0343")), String.Format("{0:###0.00000000}", Rd("tb1_J0343")), "0"))
        J0344.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0344")), String.Format("{0:###0.00000000}", Rd("tb1_J0344")), "0"))
        J0351.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0351")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0351")), "0"))
        J0352.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0352")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0352")), "0"))
        J0353.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0353")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0353")), "0"))
        J0354.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0354")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0354")), "0"))
        '損益計算書
        J0511.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0511")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0511")), "0"))
        ' The J05 block under the second heading follows the same five-group layout as the J02 and
        ' J03 blocks.
        J0512.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0512")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0512")), "0"))
        J0513.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0513")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0513")), "0"))
        J0514.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0514")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0514")), "0"))
        J0521.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0521")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0521")), "0"))
        J0522.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0522")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0522")), "0"))
        J0523.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0523")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0523")), "0"))
        J0524.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0524")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0524")), "0"))
        J0531.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0531")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0531")), "0"))
        J0532.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0532")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0532")), "0"))
        J0533.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0533")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0533")), "0"))
        J0534.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0534")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0534")), "0"))
        ' Eight-decimal ratio pattern again, for the J054x group.
        J0541.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0541")), String.Format("{0:###0.00000000}", Rd("tb1_J0541")), "0"))
        J0542.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0542")), String.Format("{0:###0.00000000}", Rd("tb1_J0542")), "0"))
        J0543.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0543")), String.Format("{0:###0.00000000}", Rd("tb1_J0543")), "0"))
        J0544.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0544")), String.Format("{0:###0.00000000}", Rd("tb1_J0544")), "0"))
        J0551.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0551")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0551")), "0"))
        J0552.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0552")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0552")), "0"))
        J0553.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0553")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0553")), "0"))
        J0554.Text = CStr(IIf(Not IsDBNull(Rd("tb1_J0554")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0554")), "0"))
        'クリアした排他コードを再セットする
        gupdchk(0) = ""
        ' Slot 0 is emptied and slot 1 takes this row's update-check value. tb1_UPDCHK has no
        ' DBNull test, so the row must carry a non-null value there, since CStr on DBNull throws
        ' InvalidCastException.
        gupdchk(1) = CStr(Rd("tb1_UPDCHK"))
        ' Putting the array in Session keeps the update-check pair available to later requests in
        ' the same user session.
        Session("UpdChk") = gupdchk
        ' The method reports True whenever it reaches this line; any failure reading the row
        ' surfaces as an exception instead of a False result.
        Return True
    End Function

    ''' <summary>
    ''' 入力項目チェック
    ''' </summary>
    ''' <remarks>入力項目のチェックを行う
    ''' エラー時、該当項目にフォーカスセットしメッセージ出力</remarks>
    Private Function Gamen_Check() As Boolean
        ' Nonzero means at least one check failed; the value is only compared against 0, so any
        ' nonzero count or code has the same effect.
        Dim Err_Flg As Integer
        Dim Chk_Result As Boolean
        ' Holds the text box that should receive focus on failure; it must be assigned whenever
        ' Err_Flg is made nonzero, because the error branch calls Focus on it.
        Dim Err_Item As TextBox = Nothing
        Err_Flg = 0

        ' On failure the message is shown before focus moves to the offending field, and the
        ' result becomes False so the caller can stop processing.
        If Err_Flg <> 0 Then
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            Err_Item.Focus()
            Chk_Result = False
        Else
            Chk_Result = True
        End If
        ' True only when Err_Flg is still 0 at the test.
        Return Chk_Result
    End Function
End Class
