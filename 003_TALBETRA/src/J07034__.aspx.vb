' Copies one row of an ODBC result into the page's text controls and keeps the row's update-check
' value in session state. Gamen_Set reads every tb1_ column by name, puts "0" in place of DBNull,
' formats the value and assigns it to the control of the same code. Most columns get grouped
' whole-number formatting, while the first and last fields get eight fixed decimal places. After
' the display fields, it copies tb1_UPDCHK into the gupdchk array and stores that array under the
' session key "UpdChk". The caller must pass a reader already positioned on a row with every named
' column present.
Imports System.Data.Odbc

Partial Public Class J07034画
    Inherits System.Web.UI.Page


#Region " 画面項目設定 "
    ''' <summary>
    ''' 画面設定
    ''' </summary>
    ''' <param name="Rd"></param>
    ''' <returns></returns>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean
        '経費辞書
        J0001.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), String.Format("{0:###0.00000000}", Rd("tb1_J0001")), "0")     '計画単位数
        ' Each amount line follows one rule: when the column is DBNull the control shows "0",
        ' otherwise the value is formatted with group separators and no decimals, so 1234567
        ' becomes "1,234,567". IIf evaluates both branches, so String.Format runs even for DBNull,
        ' but its result is then thrown away. IIf returns Object, which is converted to String
        ' when assigned to Text.
        J0011.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")     '設計・監理委託料
        J0012.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")     '調査費
        J0013.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")     '土地購入費
        J0015.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")     '補償費等
        J0016.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")     '費用負担金
        J0017.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0017")), "0")     '用地所得税準備金繰入額
        ' Same rule as its neighbours. A stored 0 also prints "0" because of the final "0"
        ' placeholder, so on screen a zero and a DBNull look the same.
        J0018.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
        J0019.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")     '建設工事費
        J0021.Text = IIf(Not IsDBNull(Rd("tb1_J0021")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0021")), "0")     '機械器具費
        J0022.Text = IIf(Not IsDBNull(Rd("tb1_J0022")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0022")), "0")     '建物等購入費
        J0023.Text = IIf(Not IsDBNull(Rd("tb1_J0023")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0023")), "0")
        J0025.Text = IIf(Not IsDBNull(Rd("tb1_J0025")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0025")), "0")     '備品購入費
        J0026.Text = IIf(Not IsDBNull(Rd("tb1_J0026")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0026")), "0")     '図書購入費
        J0027.Text = IIf(Not IsDBNull(Rd("tb1_J0027")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0027")), "0")     '補助対象外経費
        J0028.Text = IIf(Not IsDBNull(Rd("tb1_J0028")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0028")), "0")     '施設整備等事業打合せ・検査委託
        J0029.Text = IIf(Not IsDBNull(Rd("tb1_J0029")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0029")), "0")
        ' Values with more digits than the pattern still print in full: the extra digits go into
        ' the leftmost placeholder and grouping carries on, so 12345678901234 shows as
        ' "12,345,678,901,234".
        J0031.Text = IIf(Not IsDBNull(Rd("tb1_J0031")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0031")), "0")     '施設整備補助金
        J0032.Text = IIf(Not IsDBNull(Rd("tb1_J0032")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0032")), "0")     '負担金
        J0033.Text = IIf(Not IsDBNull(Rd("tb1_J0033")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0033")), "0")
        J0035.Text = IIf(Not IsDBNull(Rd("tb1_J0035")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0035")), "0")     '賠償償還及払戻金
        J0036.Text = IIf(Not IsDBNull(Rd("tb1_J0036")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0036")), "0")
        J0037.Text = IIf(Not IsDBNull(Rd("tb1_J0037")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0037")), "0")
        J0038.Text = IIf(Not IsDBNull(Rd("tb1_J0038")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0038")), "0")
        J0039.Text = IIf(Not IsDBNull(Rd("tb1_J0039")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0039")), "0")
        ' A negative value keeps its minus sign and its grouping, since the pattern has only one
        ' section: -45000 becomes "-45,000".
        J0041.Text = IIf(Not IsDBNull(Rd("tb1_J0041")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0041")), "0")
        J0042.Text = IIf(Not IsDBNull(Rd("tb1_J0042")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0042")), "0")
        J0043.Text = IIf(Not IsDBNull(Rd("tb1_J0043")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0043")), "0")
        J0045.Text = IIf(Not IsDBNull(Rd("tb1_J0045")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0045")), "0")
        J0046.Text = IIf(Not IsDBNull(Rd("tb1_J0046")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0046")), "0")
        J0047.Text = IIf(Not IsDBNull(Rd("tb1_J0047")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0047")), "0")
        J0048.Text = IIf(Not IsDBNull(Rd("tb1_J0048")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0048")), "0")
        J0049.Text = IIf(Not IsDBNull(Rd("tb1_J0049")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0049")), "0")
        ' Any fractional part is rounded off rather than shown, because the pattern has no decimal
        ' placeholders; 1234.6 displays as "1,235".
        J0051.Text = IIf(Not IsDBNull(Rd("tb1_J0051")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0051")), "0")
        J0052.Text = IIf(Not IsDBNull(Rd("tb1_J0052")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0052")), "0")
        J0053.Text = IIf(Not IsDBNull(Rd("tb1_J0053")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0053")), "0")
        J0055.Text = IIf(Not IsDBNull(Rd("tb1_J0055")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0055")), "0")
        J0056.Text = IIf(Not IsDBNull(Rd("tb1_J0056")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0056")), "0")
        J0057.Text = IIf(Not IsDBNull(Rd("tb1_J0057")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0057")), "0")
        J0058.Text = IIf(Not IsDBNull(Rd("tb1_J0058")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0058")), "0")
        J0059.Text = IIf(Not IsDBNull(Rd("tb1_J0059")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0059")), "0")
        J0061.Text = IIf(Not IsDBNull(Rd("tb1_J0061")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0061")), "0")
        ' Last field before the next labelled block. String.Format is called without a format
        ' provider, so the group separator comes from the current thread culture, not from the
        ' data.
        J0062.Text = IIf(Not IsDBNull(Rd("tb1_J0062")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0062")), "0")

        '団地連協派遣人件費
        J0071.Text = IIf(Not IsDBNull(Rd("tb1_J0071")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0071")), "0")
        ' This block follows the same DBNull-to-"0" and grouped-integer rule as the block above
        ' it; only the column and control codes differ.
        J0072.Text = IIf(Not IsDBNull(Rd("tb1_J0072")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0072")), "0")
        J0073.Text = IIf(Not IsDBNull(Rd("tb1_J0073")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0073")), "0")
        J0075.Text = IIf(Not IsDBNull(Rd("tb1_J0075")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0075")), "0")
        J0076.Text = IIf(Not IsDBNull(Rd("tb1_J0076")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0076")), "0")
        J0078.Text = IIf(Not IsDBNull(Rd("tb1_J0078")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0078")), "0")
        J0079.Text = IIf(Not IsDBNull(Rd("tb1_J0079")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0079")), "0")
        J0081.Text = IIf(Not IsDBNull(Rd("tb1_J0081")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0081")), "0")
        J0082.Text = IIf(Not IsDBNull(Rd("tb1_J0082")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0082")), "0")
        J0083.Text = IIf(Not IsDBNull(Rd("tb1_J0083")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0083")), "0")
        J0085.Text = IIf(Not IsDBNull(Rd("tb1_J0085")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0085")), "0")
        J0086.Text = IIf(Not IsDBNull(Rd("tb1_J0086")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0086")), "0")
        J0088.Text = IIf(Not IsDBNull(Rd("tb1_J0088")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0088")), "0")
        J0089.Text = IIf(Not IsDBNull(Rd("tb1_J0089")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0089")), "0")
        ' Column names are looked up by string, so each tb1_ name must be in the reader's result
        ' set; if one is absent, the reader's name indexer throws IndexOutOfRangeException and the
        ' method stops with earlier controls already filled.
        J0091.Text = IIf(Not IsDBNull(Rd("tb1_J0091")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0091")), "0")
        J0092.Text = IIf(Not IsDBNull(Rd("tb1_J0092")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0092")), "0")
        J0093.Text = IIf(Not IsDBNull(Rd("tb1_J0093")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0093")), "0")
        J0095.Text = IIf(Not IsDBNull(Rd("tb1_J0095")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0095")), "0")
        J0096.Text = IIf(Not IsDBNull(Rd("tb1_J0096")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0096")), "0")
        J0098.Text = IIf(Not IsDBNull(Rd("tb1_J0098")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0098")), "0")
        J0099.Text = IIf(Not IsDBNull(Rd("tb1_J0099")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0099")), "0")
        J0101.Text = IIf(Not IsDBNull(Rd("tb1_J0101")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0101")), "0")
        J0102.Text = IIf(Not IsDBNull(Rd("tb1_J0102")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0102")), "0")
        J0103.Text = IIf(Not IsDBNull(Rd("tb1_J0103")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0103")), "0")
        J0105.Text = IIf(Not IsDBNull(Rd("tb1_J0105")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0105")), "0")
        J0106.Text = IIf(Not IsDBNull(Rd("tb1_J0106")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0106")), "0")
        J0108.Text = IIf(Not IsDBNull(Rd("tb1_J0108")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0108")), "0")
        J0109.Text = IIf(Not IsDBNull(Rd("tb1_J0109")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0109")), "0")
        J0111.Text = IIf(Not IsDBNull(Rd("tb1_J0111")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0111")), "0")
        ' Assignments run top to bottom with no rollback, so an exception on any column leaves the
        ' controls above it showing the new row and the ones below it showing whatever they held
        ' before.
        J0112.Text = IIf(Not IsDBNull(Rd("tb1_J0112")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0112")), "0")
        J0113.Text = IIf(Not IsDBNull(Rd("tb1_J0113")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0113")), "0")
        J0115.Text = IIf(Not IsDBNull(Rd("tb1_J0115")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0115")), "0")
        J0116.Text = IIf(Not IsDBNull(Rd("tb1_J0116")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0116")), "0")
        J0118.Text = IIf(Not IsDBNull(Rd("tb1_J0118")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0118")), "0")
        J0119.Text = IIf(Not IsDBNull(Rd("tb1_J0119")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0119")), "0")
        J0121.Text = IIf(Not IsDBNull(Rd("tb1_J0121")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0121")), "0")
        J0122.Text = IIf(Not IsDBNull(Rd("tb1_J0122")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0122")), "0")
        J0131.Text = IIf(Not IsDBNull(Rd("tb1_J0131")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0131")), "0")
        J0132.Text = IIf(Not IsDBNull(Rd("tb1_J0132")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0132")), "0")
        J0133.Text = IIf(Not IsDBNull(Rd("tb1_J0133")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0133")), "0")
        J0135.Text = IIf(Not IsDBNull(Rd("tb1_J0135")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0135")), "0")
        J0136.Text = IIf(Not IsDBNull(Rd("tb1_J0136")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0136")), "0")
        J0137.Text = IIf(Not IsDBNull(Rd("tb1_J0137")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0137")), "0")
        J0138.Text = IIf(Not IsDBNull(Rd("tb1_J0138")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0138")), "0")
        ' Each control here displays a formatted string and no longer holds the raw number.
        J0139.Text = IIf(Not IsDBNull(Rd("tb1_J0139")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0139")), "0")
        J0141.Text = IIf(Not IsDBNull(Rd("tb1_J0141")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0141")), "0")
        J0142.Text = IIf(Not IsDBNull(Rd("tb1_J0142")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0142")), "0")
        J0143.Text = IIf(Not IsDBNull(Rd("tb1_J0143")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0143")), "0")
        J0145.Text = IIf(Not IsDBNull(Rd("tb1_J0145")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0145")), "0")
        J0146.Text = IIf(Not IsDBNull(Rd("tb1_J0146")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0146")), "0")
        J0147.Text = IIf(Not IsDBNull(Rd("tb1_J0147")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0147")), "0")
        J0148.Text = IIf(Not IsDBNull(Rd("tb1_J0148")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0148")), "0")
        J0149.Text = IIf(Not IsDBNull(Rd("tb1_J0149")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0149")), "0")
        J0151.Text = IIf(Not IsDBNull(Rd("tb1_J0151")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0151")), "0")
        J0152.Text = IIf(Not IsDBNull(Rd("tb1_J0152")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0152")), "0")
        ' Same pattern: control code J0nnn always reads column tb1_J0nnn, so renaming either side
        ' alone breaks the pairing for that field.
        J0161.Text = IIf(Not IsDBNull(Rd("tb1_J0161")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0161")), "0")
        J0162.Text = IIf(Not IsDBNull(Rd("tb1_J0162")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0162")), "0")
        J0163.Text = IIf(Not IsDBNull(Rd("tb1_J0163")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0163")), "0")
        J0165.Text = IIf(Not IsDBNull(Rd("tb1_J0165")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0165")), "0")
        J0166.Text = IIf(Not IsDBNull(Rd("tb1_J0166")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0166")), "0")
        J0167.Text = IIf(Not IsDBNull(Rd("tb1_J0167")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0167")), "0")
        J0168.Text = IIf(Not IsDBNull(Rd("tb1_J0168")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0168")), "0")
        J0169.Text = IIf(Not IsDBNull(Rd("tb1_J0169")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0169")), "0")
        J0171.Text = IIf(Not IsDBNull(Rd("tb1_J0171")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0171")), "0")
        J0172.Text = IIf(Not IsDBNull(Rd("tb1_J0172")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0172")), "0")
        J0173.Text = IIf(Not IsDBNull(Rd("tb1_J0173")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0173")), "0")
        J0175.Text = IIf(Not IsDBNull(Rd("tb1_J0175")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0175")), "0")
        J0176.Text = IIf(Not IsDBNull(Rd("tb1_J0176")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0176")), "0")
        J0177.Text = IIf(Not IsDBNull(Rd("tb1_J0177")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0177")), "0")
        J0178.Text = IIf(Not IsDBNull(Rd("tb1_J0178")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0178")), "0")
        J0179.Text = IIf(Not IsDBNull(Rd("tb1_J0179")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0179")), "0")
        J0181.Text = IIf(Not IsDBNull(Rd("tb1_J0181")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0181")), "0")
        J0182.Text = IIf(Not IsDBNull(Rd("tb1_J0182")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0182")), "0")
        ' Last grouped-integer field; the field after it returns to the eight-decimal pattern used
        ' for J0001.
        J0191.Text = IIf(Not IsDBNull(Rd("tb1_J0191")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0191")), "0")
        J0192.Text = IIf(Not IsDBNull(Rd("tb1_J0192")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0192")), "0")
        ' This field uses a fixed-point pattern: no grouping, at least one integer digit and
        ' exactly eight decimals, so 1.5 shows as "1.50000000" and 0.123456789 rounds to
        ' "0.12345679". The DBNull fallback is the plain string "0", not "0.00000000", so a null
        ' and a stored zero display differently here.
        J0193.Text = IIf(Not IsDBNull(Rd("tb1_J0193")), String.Format("{0:###0.00000000}", Rd("tb1_J0193")), "0")

        ' 更新チェックの設定
        gupdchk(0) = ""
        ' The first slot is set to an empty string and the second takes the raw tb1_UPDCHK value
        ' with no formatting. Unlike the display fields, this value has no IsDBNull check, so a
        ' DBNull here is stored as it is.
        gupdchk(1) = Rd("tb1_UPDCHK")
        ' Placing the array in session state keeps the update-check value for later requests in
        ' the same session, after this page has finished rendering. Reading the same key elsewhere
        ' returns whatever array was stored most recently.
        Session("UpdChk") = gupdchk

        ' The method has no path that returns False: it either finishes every assignment and
        ' returns True, or leaves through an exception from the reader or a conversion.
        Return True


    End Function

#End Region

End Class
