' Fills the page's controls from the current row of an ODBC data reader. Amount columns are shown
' with thousands separators, three rate columns with two decimals and three remark columns as
' plain text. A database null becomes "0" for numbers and an empty string for remarks. After
' display, the row's update-check value is put into gupdchk, and that array is stored in the
' session under "UpdChk". The reader must already be positioned on a row before Gamen_Set is
' called, and the function returns True whenever it completes.
Partial Public Class GE0画5
    Inherits System.Web.UI.Page
    '****************************************************************
    '   GE0画5
    '****************************************************************

    Private Function Gamen_Set(ByVal Rd As System.Data.Odbc.OdbcDataReader) As Boolean
        '//**** 金額項目
        E04.Text = IIf(Not IsDBNull(Rd("tb1_G0E004")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E004")), "0")
        ' The amount pattern groups digits by thousands, and its final 0 placeholder keeps at
        ' least one digit. So 1234567 shows as "1,234,567", 0 shows as "0" rather than an empty
        ' string, and -1500 shows as "-1,500".
        E08.Text = IIf(Not IsDBNull(Rd("tb1_G0E008")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E008")), "0")
        E12.Text = IIf(Not IsDBNull(Rd("tb1_G0E012")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E012")), "0")
        ' IIf is a function, so it evaluates both of its arguments. The column is read twice and
        ' String.Format runs even when the value is null; the formatted result is simply discarded
        ' in that case.
        E16.Text = IIf(Not IsDBNull(Rd("tb1_G0E016")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E016")), "0")
        ' Each line reads its own column by name and writes its own control, so the lines do not
        ' depend on their order. A column name the query does not return makes the reader's
        ' indexer throw, which stops the fill partway.
        E162.Text = IIf(Not IsDBNull(Rd("tb1_G0E162")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E162")), "0")
        E20.Text = IIf(Not IsDBNull(Rd("tb1_G0E020")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E020")), "0")
        E165.Text = IIf(Not IsDBNull(Rd("tb1_G0E165")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E165")), "0")
        E156.Text = IIf(Not IsDBNull(Rd("tb1_G0E156")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E156")), "0")
        E40.Text = IIf(Not IsDBNull(Rd("tb1_G0E040")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E040")), "0")
        E27.Text = IIf(Not IsDBNull(Rd("tb1_G0E027")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E027")), "0")
        ' The control-to-column pairing mostly follows the number in the name, such as E41 and
        ' tb1_G0E041. When adding a field, both the column alias in the query and a control with
        ' the matching ID on the page must exist.
        E41.Text = IIf(Not IsDBNull(Rd("tb1_G0E041")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E041")), "0")
        E28.Text = IIf(Not IsDBNull(Rd("tb1_G0E028")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E028")), "0")
        E42.Text = IIf(Not IsDBNull(Rd("tb1_G0E042")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E042")), "0")
        E29.Text = IIf(Not IsDBNull(Rd("tb1_G0E029")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E029")), "0")
        E43.Text = IIf(Not IsDBNull(Rd("tb1_G0E043")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E043")), "0")
        E30.Text = IIf(Not IsDBNull(Rd("tb1_G0E030")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E030")), "0")
        E177.Text = IIf(Not IsDBNull(Rd("tb1_G0E177")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E177")), "0")
        E136.Text = IIf(Not IsDBNull(Rd("tb1_G0E136")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E136")), "0")
        E44.Text = IIf(Not IsDBNull(Rd("tb1_G0E044")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E044")), "0")
        E45.Text = IIf(Not IsDBNull(Rd("tb1_G0E045")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E045")), "0")
        E46.Text = IIf(Not IsDBNull(Rd("tb1_G0E046")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E046")), "0")
        E47.Text = IIf(Not IsDBNull(Rd("tb1_G0E047")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E047")), "0")
        E48.Text = IIf(Not IsDBNull(Rd("tb1_G0E048")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E048")), "0")
        E49.Text = IIf(Not IsDBNull(Rd("tb1_G0E049")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E049")), "0")
        E50.Text = IIf(Not IsDBNull(Rd("tb1_G0E050")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E050")), "0")
        E51.Text = IIf(Not IsDBNull(Rd("tb1_G0E051")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E051")), "0")
        E52.Text = IIf(Not IsDBNull(Rd("tb1_G0E052")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E052")), "0")
        E137.Text = IIf(Not IsDBNull(Rd("tb1_G0E137")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E137")), "0")
        E54.Text = IIf(Not IsDBNull(Rd("tb1_G0E054")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E054")), "0")
        E55.Text = IIf(Not IsDBNull(Rd("tb1_G0E055")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E055")), "0")
        ' IIf returns Object, and the assignment relies on implicit conversion to the control's
        ' String Text property.
        E56.Text = IIf(Not IsDBNull(Rd("tb1_G0E056")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E056")), "0")
        E57.Text = IIf(Not IsDBNull(Rd("tb1_G0E057")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E057")), "0")
        E58.Text = IIf(Not IsDBNull(Rd("tb1_G0E058")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E058")), "0")
        E138.Text = IIf(Not IsDBNull(Rd("tb1_G0E138")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E138")), "0")
        E60.Text = IIf(Not IsDBNull(Rd("tb1_G0E060")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E060")), "0")
        E61.Text = IIf(Not IsDBNull(Rd("tb1_G0E061")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E061")), "0")
        E62.Text = IIf(Not IsDBNull(Rd("tb1_G0E062")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E062")), "0")
        E63.Text = IIf(Not IsDBNull(Rd("tb1_G0E063")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E063")), "0")
        E64.Text = IIf(Not IsDBNull(Rd("tb1_G0E064")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E064")), "0")
        E139.Text = IIf(Not IsDBNull(Rd("tb1_G0E139")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E139")), "0")
        E66.Text = IIf(Not IsDBNull(Rd("tb1_G0E066")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E066")), "0")
        E67.Text = IIf(Not IsDBNull(Rd("tb1_G0E067")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E067")), "0")
        E68.Text = IIf(Not IsDBNull(Rd("tb1_G0E068")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E068")), "0")
        E69.Text = IIf(Not IsDBNull(Rd("tb1_G0E069")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E069")), "0")
        E70.Text = IIf(Not IsDBNull(Rd("tb1_G0E070")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E070")), "0")
        E71.Text = IIf(Not IsDBNull(Rd("tb1_G0E071")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E071")), "0")
        E72.Text = IIf(Not IsDBNull(Rd("tb1_G0E072")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E072")), "0")
        E73.Text = IIf(Not IsDBNull(Rd("tb1_G0E073")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E073")), "0")
        E74.Text = IIf(Not IsDBNull(Rd("tb1_G0E074")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E074")), "0")
        E75.Text = IIf(Not IsDBNull(Rd("tb1_G0E075")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E075")), "0")
        E76.Text = IIf(Not IsDBNull(Rd("tb1_G0E076")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E076")), "0")
        E77.Text = IIf(Not IsDBNull(Rd("tb1_G0E077")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E077")), "0")
        E78.Text = IIf(Not IsDBNull(Rd("tb1_G0E078")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E078")), "0")
        E79.Text = IIf(Not IsDBNull(Rd("tb1_G0E079")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E079")), "0")
        E80.Text = IIf(Not IsDBNull(Rd("tb1_G0E080")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E080")), "0")
        E81.Text = IIf(Not IsDBNull(Rd("tb1_G0E081")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E081")), "0")
        E82.Text = IIf(Not IsDBNull(Rd("tb1_G0E082")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E082")), "0")
        E83.Text = IIf(Not IsDBNull(Rd("tb1_G0E083")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E083")), "0")
        E84.Text = IIf(Not IsDBNull(Rd("tb1_G0E084")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E084")), "0")
        E85.Text = IIf(Not IsDBNull(Rd("tb1_G0E085")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E085")), "0")
        E86.Text = IIf(Not IsDBNull(Rd("tb1_G0E086")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E086")), "0")
        E87.Text = IIf(Not IsDBNull(Rd("tb1_G0E087")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E087")), "0")
        E88.Text = IIf(Not IsDBNull(Rd("tb1_G0E088")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E088")), "0")
        E89.Text = IIf(Not IsDBNull(Rd("tb1_G0E089")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E089")), "0")
        E90.Text = IIf(Not IsDBNull(Rd("tb1_G0E090")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E090")), "0")
        ' E178 through E182 sit after E90 in this sequence. Their position here has no effect on
        ' the output, because each assignment stands alone.
        E178.Text = IIf(Not IsDBNull(Rd("tb1_G0E178")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E178")), "0")
        E179.Text = IIf(Not IsDBNull(Rd("tb1_G0E179")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E179")), "0")
        E180.Text = IIf(Not IsDBNull(Rd("tb1_G0E180")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E180")), "0")
        E181.Text = IIf(Not IsDBNull(Rd("tb1_G0E181")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E181")), "0")
        E182.Text = IIf(Not IsDBNull(Rd("tb1_G0E182")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E182")), "0")
        E140.Text = IIf(Not IsDBNull(Rd("tb1_G0E140")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E140")), "0")
        E141.Text = IIf(Not IsDBNull(Rd("tb1_G0E141")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E141")), "0")
        E142.Text = IIf(Not IsDBNull(Rd("tb1_G0E142")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E142")), "0")
        E143.Text = IIf(Not IsDBNull(Rd("tb1_G0E143")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E143")), "0")
        ' The amount format has no decimal places, so a fractional amount is rounded for display.
        ' For example, 1234.6 shows as "1,235".
        E144.Text = IIf(Not IsDBNull(Rd("tb1_G0E144")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E144")), "0")

        '計算項目
        E率1.Text = IIf(Not IsDBNull(Rd("tb1_RITU01")), String.Format("{0:##0.00}", Rd("tb1_RITU01")), "0")
        ' The rate pattern forces two decimals and has no grouping separator, so 12.3 shows as
        ' "12.30", 0.5 shows as "0.50" and 1234.5 shows as "1234.50". A null rate shows as "0",
        ' while a stored zero shows as "0.00".
        E率2.Text = IIf(Not IsDBNull(Rd("tb1_RITU02")), String.Format("{0:##0.00}", Rd("tb1_RITU02")), "0")
        E率3.Text = IIf(Not IsDBNull(Rd("tb1_RITU03")), String.Format("{0:##0.00}", Rd("tb1_RITU03")), "0")

        ' The YB controls do not follow the E-number naming. YB9_1 and YB9_2 show tb1_G0E148 and
        ' tb1_G0E149 with the same amount format as the E fields above.
        YB9_1.Text = IIf(Not IsDBNull(Rd("tb1_G0E148")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E148")), "0")
        YB9_2.Text = IIf(Not IsDBNull(Rd("tb1_G0E149")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E149")), "0")

        YB10_1.Text = IIf(Not IsDBNull(Rd("tb1_G0E150")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E150")), "0")
        ' YB10_2 reads tb1_G0E147, not the next column after tb1_G0E150. The pairing here is by
        ' column name only, so check the query before renumbering either of these columns.
        YB10_2.Text = IIf(Not IsDBNull(Rd("tb1_G0E147")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E147")), "0")
        '備考項目
        備考１01.Text = IIf(Not IsDBNull(Rd("tb1_MSG101")), Rd("tb1_MSG101"), "")
        備考１02.Text = IIf(Not IsDBNull(Rd("tb1_MSG102")), Rd("tb1_MSG102"), "")
        備考１03.Text = IIf(Not IsDBNull(Rd("tb1_MSG103")), Rd("tb1_MSG103"), "")
        '更新チェック
        gupdchk(0) = ""
        ' Slot 0 of gupdchk is cleared and slot 1 takes the row's tb1_UPDCHK value as read, with
        ' no null check like the one applied to the display fields. The whole array is then stored
        ' in the session under "UpdChk", so the value is still there on a later request in the
        ' same session.
        gupdchk(1) = Rd("tb1_UPDCHK")
        Session("UpdChk") = gupdchk
        Return True
    End Function

End Class
