' Copies one row of an ODBC query result onto this page's controls: a year value as raw text, 168
' numeric values as grouped whole numbers, and a code value padded to two digits. Each control
' gets its value from the column named like the control's ID with a "tb1_" prefix. A null column
' shows as "0", or as empty text for the year. The row's update-check value then goes into the
' gupdchk array, and that array is saved to session state so a later request in the same session
' can read it back. The caller must open the reader and move it onto the wanted row before calling
' Gamen_Set, because nothing here calls Read.
Imports System.Data.Odbc

Partial Public Class JBC13画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' 画面初期化処理
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        ' The year column is assigned as read, with no formatting. IIf returns Object, so the
        ' value becomes the control's text through Visual Basic's implicit conversion. A null
        ' column leaves this control empty rather than showing "0".
        NENDO.Text = IIf(Not IsDBNull(Rd.Item("tb1_NENDO")) = True, Rd.Item("tb1_NENDO"), "")
        ' Every line in the blocks below follows one pattern: IIf picks between the formatted
        ' column value and "0". IIf is an ordinary function, so both arguments are evaluated
        ' before the choice. String.Format therefore runs even for a null column, and its result
        ' is simply discarded.
        JB1011.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB1011")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB1011")), "0")
        ' The format "###,###,###,###,##0" shows no decimal places and inserts the current
        ' culture's group separator. Under a comma-separator culture, 1234567 becomes "1,234,567",
        ' and 0 becomes "0" because of the final 0 placeholder.
        JB1012.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB1012")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB1012")), "0")
        JB1013.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB1013")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB1013")), "0")
        ' Each block holds 24 controls. The two middle digits run from 01 to 08, and the last
        ' digit runs from 1 to 3, in the order 011, 012, 013, 021 and so on up to 083. The same
        ' layout repeats in every block below.
        JB1021.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB1021")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB1021")), "0")
        JB1022.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB1022")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB1022")), "0")
        JB1023.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB1023")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB1023")), "0")
        ' A column holding a fraction is rounded to a whole number for display, so a stored 1234.6
        ' appears as "1,235". The control shows a rounded figure, not the exact stored value.
        JB1031.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB1031")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB1031")), "0")
        JB1032.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB1032")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB1032")), "0")
        JB1033.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB1033")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB1033")), "0")
        JB1041.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB1041")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB1041")), "0")
        JB1042.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB1042")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB1042")), "0")
        ' Rd.Item throws when the reader has no column of the given name. The query feeding this
        ' reader must therefore select every tb1_ column named in these blocks. One missing name
        ' stops the method part way, and the controls filled before it keep their new text.
        JB1043.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB1043")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB1043")), "0")
        JB1051.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB1051")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB1051")), "0")
        JB1052.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB1052")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB1052")), "0")
        JB1053.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB1053")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB1053")), "0")
        JB1061.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB1061")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB1061")), "0")
        JB1062.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB1062")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB1062")), "0")
        ' A non-null column is read through Rd.Item twice, once for the null test and once for
        ' formatting. Nothing in this method advances the reader, so every read comes from the
        ' same current row.
        JB1063.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB1063")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB1063")), "0")
        JB1071.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB1071")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB1071")), "0")
        JB1072.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB1072")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB1072")), "0")
        JB1073.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB1073")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB1073")), "0")
        JB1081.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB1081")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB1081")), "0")
        JB1082.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB1082")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB1082")), "0")
        JB1083.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB1083")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB1083")), "0")

        ' The JB6 block comes next, in the same 24-control layout. The blocks run in the order
        ' JB1, JB6, JB2, JB7, JB3, JB5, JB4. That order only decides how many controls get filled
        ' if a column read throws.
        JB6011.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB6011")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB6011")), "0")
        JB6012.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB6012")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB6012")), "0")
        JB6013.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB6013")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB6013")), "0")
        JB6021.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB6021")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB6021")), "0")
        JB6022.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB6022")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB6022")), "0")
        JB6023.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB6023")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB6023")), "0")
        JB6031.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB6031")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB6031")), "0")
        JB6032.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB6032")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB6032")), "0")
        JB6033.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB6033")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB6033")), "0")
        JB6041.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB6041")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB6041")), "0")
        JB6042.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB6042")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB6042")), "0")
        JB6043.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB6043")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB6043")), "0")
        JB6051.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB6051")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB6051")), "0")
        JB6052.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB6052")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB6052")), "0")
        JB6053.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB6053")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB6053")), "0")
        JB6061.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB6061")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB6061")), "0")
        JB6062.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB6062")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB6062")), "0")
        ' A null in any of these columns shows "0", the same text a stored zero produces. The
        ' screen cannot tell a missing value from zero.
        JB6063.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB6063")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB6063")), "0")
        JB6071.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB6071")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB6071")), "0")
        JB6072.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB6072")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB6072")), "0")
        JB6073.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB6073")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB6073")), "0")
        JB6081.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB6081")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB6081")), "0")
        JB6082.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB6082")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB6082")), "0")
        JB6083.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB6083")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB6083")), "0")

        ' A control and its column are paired only by the matching text in each line. Renaming a
        ' column means editing the string literal here, and a renamed control will not compile
        ' until its line here is updated.
        JB2011.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB2011")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB2011")), "0")
        JB2012.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB2012")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB2012")), "0")
        JB2013.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB2013")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB2013")), "0")
        JB2021.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB2021")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB2021")), "0")
        JB2022.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB2022")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB2022")), "0")
        JB2023.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB2023")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB2023")), "0")
        JB2031.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB2031")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB2031")), "0")
        JB2032.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB2032")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB2032")), "0")
        JB2033.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB2033")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB2033")), "0")
        ' Group separators are added as values grow: 12345 gives "12,345" and 123456789012 gives
        ' "123,456,789,012". A custom numeric format never cuts off extra integer digits, so
        ' values longer than the placeholders still print in full.
        JB2041.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB2041")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB2041")), "0")
        JB2042.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB2042")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB2042")), "0")
        JB2043.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB2043")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB2043")), "0")
        JB2051.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB2051")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB2051")), "0")
        JB2052.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB2052")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB2052")), "0")
        JB2053.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB2053")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB2053")), "0")
        JB2061.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB2061")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB2061")), "0")
        JB2062.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB2062")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB2062")), "0")
        ' The numeric format only takes effect when the driver returns a number. If a column comes
        ' back as a string, the format is ignored and the text appears as stored, without
        ' separators or rounding.
        JB2063.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB2063")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB2063")), "0")
        JB2071.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB2071")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB2071")), "0")
        JB2072.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB2072")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB2072")), "0")
        JB2073.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB2073")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB2073")), "0")
        JB2081.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB2081")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB2081")), "0")
        JB2082.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB2082")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB2082")), "0")
        JB2083.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB2083")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB2083")), "0")

        ' The JB7 block follows in the same layout. The text written here includes group
        ' separators, so code that later reads these controls back as numbers has to parse or
        ' strip those separators in the same culture.
        JB7011.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB7011")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB7011")), "0")
        JB7012.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB7012")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB7012")), "0")
        JB7013.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB7013")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB7013")), "0")
        JB7021.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB7021")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB7021")), "0")
        JB7022.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB7022")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB7022")), "0")
        JB7023.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB7023")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB7023")), "0")
        JB7031.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB7031")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB7031")), "0")
        JB7032.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB7032")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB7032")), "0")
        JB7033.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB7033")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB7033")), "0")
        JB7041.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB7041")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB7041")), "0")
        JB7042.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB7042")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB7042")), "0")
        JB7043.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB7043")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB7043")), "0")
        JB7051.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB7051")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB7051")), "0")
        JB7052.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB7052")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB7052")), "0")
        JB7053.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB7053")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB7053")), "0")
        JB7061.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB7061")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB7061")), "0")
        JB7062.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB7062")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB7062")), "0")
        ' The format has a single section, so it applies to every sign: a stored -2500 is shown as
        ' "-2,500", with the minus sign before the first digit.
        JB7063.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB7063")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB7063")), "0")
        JB7071.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB7071")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB7071")), "0")
        JB7072.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB7072")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB7072")), "0")
        JB7073.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB7073")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB7073")), "0")
        JB7081.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB7081")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB7081")), "0")
        JB7082.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB7082")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB7082")), "0")
        JB7083.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB7083")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB7083")), "0")

        ' The JB3 block follows. Every line overwrites its control's text, so calling Gamen_Set
        ' again with another row replaces all the values instead of merging the two rows.
        JB3011.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB3011")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB3011")), "0")
        JB3012.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB3012")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB3012")), "0")
        JB3013.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB3013")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB3013")), "0")
        JB3021.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB3021")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB3021")), "0")
        JB3022.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB3022")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB3022")), "0")
        JB3023.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB3023")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB3023")), "0")
        JB3031.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB3031")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB3031")), "0")
        JB3032.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB3032")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB3032")), "0")
        JB3033.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB3033")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB3033")), "0")
        JB3041.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB3041")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB3041")), "0")
        JB3042.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB3042")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB3042")), "0")
        JB3043.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB3043")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB3043")), "0")
        ' Both IIf branches produce strings, "0" or the output of String.Format. Only text reaches
        ' the control; the numeric value itself is not kept on the page by this method.
        JB3051.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB3051")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB3051")), "0")
        JB3052.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB3052")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB3052")), "0")
        JB3053.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB3053")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB3053")), "0")
        JB3061.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB3061")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB3061")), "0")
        JB3062.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB3062")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB3062")), "0")
        ' Each line stands alone, so a line can be added, removed or moved between blocks without
        ' affecting any other control, as long as its column exists in the reader.
        JB3063.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB3063")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB3063")), "0")
        JB3071.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB3071")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB3071")), "0")
        JB3072.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB3072")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB3072")), "0")
        JB3073.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB3073")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB3073")), "0")
        JB3081.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB3081")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB3081")), "0")
        JB3082.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB3082")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB3082")), "0")
        JB3083.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB3083")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB3083")), "0")

        ' The JB5 block comes before JB4 here. This order does not change what is displayed,
        ' because each line reads its own column and writes its own control.
        JB5011.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB5011")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB5011")), "0")
        JB5012.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB5012")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB5012")), "0")
        JB5013.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB5013")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB5013")), "0")
        JB5021.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB5021")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB5021")), "0")
        JB5022.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB5022")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB5022")), "0")
        JB5023.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB5023")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB5023")), "0")
        JB5031.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB5031")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB5031")), "0")
        JB5032.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB5032")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB5032")), "0")
        JB5033.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB5033")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB5033")), "0")
        JB5041.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB5041")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB5041")), "0")
        JB5042.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB5042")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB5042")), "0")
        JB5043.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB5043")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB5043")), "0")
        JB5051.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB5051")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB5051")), "0")
        JB5052.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB5052")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB5052")), "0")
        JB5053.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB5053")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB5053")), "0")
        JB5061.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB5061")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB5061")), "0")
        JB5062.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB5062")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB5062")), "0")
        ' Small fractions round toward the final 0 placeholder: a stored 0.4 is shown as "0" and
        ' 0.6 as "1".
        JB5063.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB5063")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB5063")), "0")
        JB5071.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB5071")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB5071")), "0")
        JB5072.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB5072")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB5072")), "0")
        JB5073.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB5073")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB5073")), "0")
        JB5081.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB5081")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB5081")), "0")
        JB5082.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB5082")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB5082")), "0")
        JB5083.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB5083")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB5083")), "0")

        ' The JB4 block is the last numeric block. After it, every JB control assigned in this
        ' method has text, whether its column held a value or null.
        JB4011.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB4011")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB4011")), "0")
        JB4012.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB4012")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB4012")), "0")
        JB4013.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB4013")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB4013")), "0")
        JB4021.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB4021")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB4021")), "0")
        JB4022.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB4022")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB4022")), "0")
        JB4023.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB4023")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB4023")), "0")
        JB4031.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB4031")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB4031")), "0")
        JB4032.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB4032")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB4032")), "0")
        JB4033.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB4033")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB4033")), "0")
        JB4041.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB4041")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB4041")), "0")
        JB4042.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB4042")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB4042")), "0")
        JB4043.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB4043")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB4043")), "0")
        JB4051.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB4051")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB4051")), "0")
        JB4052.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB4052")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB4052")), "0")
        JB4053.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB4053")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB4053")), "0")
        JB4061.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB4061")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB4061")), "0")
        JB4062.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB4062")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB4062")), "0")
        JB4063.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB4063")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB4063")), "0")
        JB4071.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB4071")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB4071")), "0")
        JB4072.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB4072")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB4072")), "0")
        JB4073.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB4073")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB4073")), "0")
        JB4081.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB4081")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB4081")), "0")
        JB4082.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB4082")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB4082")), "0")
        JB4083.Text = IIf(Not IsDBNull(Rd.Item("tb1_JB4083")) = True, String.Format("{0:###,###,###,###,##0}", Rd.Item("tb1_JB4083")), "0")

        ' The code uses "{0:00}", which pads to at least two digits: 5 becomes "05", and 123 stays
        ' "123". A fractional value is rounded, so 4.6 becomes "05". A null column gives the
        ' single character "0", not the padded "00".
        TCD.Text = IIf(Not IsDBNull(Rd.Item("tb1_TCD")) = True, String.Format("{0:00}", Rd.Item("tb1_TCD")), "0")

        ' gupdchk is not declared in this method, so it lives beyond this call. Element 0 is set
        ' to empty text each time the screen is loaded, so whatever it held before does not carry
        ' into the array saved below.
        gupdchk(0) = ""
        ' Element 1 receives tb1_UPDCHK as read, with no formatting and without the IsDBNull test
        ' that every other column in this method gets.
        gupdchk(1) = Rd.Item("tb1_UPDCHK")

        ' The gupdchk array is stored in session state under the key "UpdChk". A later request
        ' from the same session can read back both values just set.
        Session("UpdChk") = gupdchk

        ' The method has no path that returns False. A failure such as a missing column reaches
        ' the caller as an exception rather than as a False result.
        Return True
    End Function

End Class
