' Fills the page's text controls from the current row of an ODBC data reader, then records that
' row's update-check value in session state. Each display column is tested for DBNull. A present
' value is formatted as text: most columns appear as whole numbers with group separators, and two
' appear with eight fixed decimals. A null column shows "0". After the controls are set, the
' method clears slot 0 of gupdchk, writes the row's tb1_UPDCHK value into slot 1, and stores the
' array under the session key "UpdChk". The caller must already have advanced the reader onto a
' row, because nothing here calls Read.
Imports System.Data.Odbc
Imports System.Drawing.Imaging

Partial Public Class J070411画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Reads only the row the caller's reader is positioned on. It never advances, closes or
    ''' disposes the reader, so the reader and its connection stay owned by the caller. If a column
    ''' name is absent, or the reader has no current row, the indexer throws and the exception
    ''' propagates. Controls assigned before that point keep their new text.
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean
        ' IIf is an ordinary function, so both branches are evaluated before one is chosen:
        ' String.Format runs even for a DBNull column, and its result is then discarded.
        ' "###0.00000000" always prints eight decimals and rounds any extra digits, so 12.5 shows
        ' "12.50000000" and 0.123456789 shows "0.12345679". A stored zero shows "0.00000000",
        ' while a null shows the bare "0".
        J0001.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, String.Format("{0:###0.00000000}", Rd("tb1_J0001")), "0")            'KLPHID        履歴管理ID
        ' "###,###,###,##0" prints a whole number with the current culture's group separator and
        ' no decimals. So 1234567 shows "1,234,567", 1234.6 rounds to "1,235" and -1234 shows
        ' "-1,234". The final 0 placeholder forces at least one digit, so a stored zero gives "0",
        ' the same text as the null fallback.
        J0011.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")            'Y0912           計(1)
        ' Each line pairs a control with the column named "tb1_" plus that control's ID. Renaming
        ' only one side breaks the pairing, because a name missing from the result set makes the
        ' reader's name indexer throw IndexOutOfRangeException.
        J0012.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")            'Y0921           (イ) 施設種類別給与費
        J0013.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")            'Y0931           (ロ) 施設種類以外の施設種類別給与費
        ' The control numbers assigned here are not consecutive (J0014 is skipped, for example),
        ' so the suffix cannot be used as a loop counter to set these controls.
        J0015.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")            'Y0932           計(2)
        ' No line depends on another. A total such as J0016 is read from its own column rather
        ' than summed from the lines beside it, so a total agrees with its parts only if the
        ' stored data agree.
        J0016.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")            'Y0211           計(1)
        J0017.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0017")), "0")            'Y0221           (イ) 施設種類別給与費
        J0018.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")            'Y0231           (ロ) 施設種類以外の施設種類別給与費
        J0019.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")            'Y0232           計(2)
        ' The groups above and below repeat one shape of 計(1), (イ), (ロ) and 計(2) entries. Adding a
        ' line to a group needs both a page control and a matching reader column, plus one
        ' assignment here.
        J0021.Text = IIf(IsDBNull(Rd("tb1_J0021")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0021")), "0")            'Y02115           計(1)
        J0022.Text = IIf(IsDBNull(Rd("tb1_J0022")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0022")), "0")            'Y02215           (イ) 施設種類別給与費
        J0023.Text = IIf(IsDBNull(Rd("tb1_J0023")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0023")), "0")            'Y02315           (ロ) 施設種類以外の施設種類別給与費
        J0025.Text = IIf(IsDBNull(Rd("tb1_J0025")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0025")), "0")            'Y02325           計(2)
        ' Comparing IsDBNull to False is the same test as Not IsDBNull. It passes for any non-null
        ' value, including zero.
        J0026.Text = IIf(IsDBNull(Rd("tb1_J0026")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0026")), "0")            'Y0292           計(1)
        J0027.Text = IIf(IsDBNull(Rd("tb1_J0027")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0027")), "0")            'Y0293           (イ) 施設種類別給与費
        J0028.Text = IIf(IsDBNull(Rd("tb1_J0028")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0028")), "0")            'Y02941           (ロ) 施設種類以外の施設種類別給与費
        J0029.Text = IIf(IsDBNull(Rd("tb1_J0029")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0029")), "0")            'Y02942           計(2)
        ' Each assignment indexes Rd twice with the same name, once for the null test and once for
        ' formatting, so every displayed column is looked up two times.
        J0031.Text = IIf(IsDBNull(Rd("tb1_J0031")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0031")), "0")            'Y02911           計(1)
        J0032.Text = IIf(IsDBNull(Rd("tb1_J0032")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0032")), "0")            'Y02913           (イ) 施設種類別給与費
        J0033.Text = IIf(IsDBNull(Rd("tb1_J0033")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0033")), "0")            'Y02919           (ロ) 施設種類以外の施設種類別給与費
        J0035.Text = IIf(IsDBNull(Rd("tb1_J0035")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0035")), "0")            'Y02914           計(2)

        ' The blank line before this block only separates groups in the source. The null test and
        ' the integer format are the same as above.
        J0036.Text = IIf(IsDBNull(Rd("tb1_J0036")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0036")), "0")            'Y0311           計(1)
        J0037.Text = IIf(IsDBNull(Rd("tb1_J0037")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0037")), "0")            'Y0321           (イ) 施設種類別給与費
        J0038.Text = IIf(IsDBNull(Rd("tb1_J0038")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0038")), "0")            'Y0331           (ロ) 施設種類以外の施設種類別給与費
        J0039.Text = IIf(IsDBNull(Rd("tb1_J0039")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0039")), "0")            'Y0332           計(2)
        ' Rounding happens only in the displayed text. The reader's value is not changed, and no
        ' rounded figure is written back anywhere by this method.
        J0041.Text = IIf(IsDBNull(Rd("tb1_J0041")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0041")), "0")            'Y0391           計(1)
        J0042.Text = IIf(IsDBNull(Rd("tb1_J0042")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0042")), "0")            'Y0393           (イ) 施設種類別給与費
        J0043.Text = IIf(IsDBNull(Rd("tb1_J0043")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0043")), "0")            'Y0394           (ロ) 施設種類以外の施設種類別給与費
        J0045.Text = IIf(IsDBNull(Rd("tb1_J0045")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0045")), "0")            'Y0392           計(2)

        ' An empty string in a character column is not DBNull, so it passes the test. A string
        ' ignores the numeric pattern, so it is printed unchanged rather than being replaced by
        ' "0".
        J0046.Text = IIf(IsDBNull(Rd("tb1_J0046")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0046")), "0")            'Y0411           計(1)
        J0047.Text = IIf(IsDBNull(Rd("tb1_J0047")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0047")), "0")            'Y0421           (イ) 施設種類別給与費
        J0048.Text = IIf(IsDBNull(Rd("tb1_J0048")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0048")), "0")            'Y0431           (ロ) 施設種類以外の施設種類別給与費
        J0049.Text = IIf(IsDBNull(Rd("tb1_J0049")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0049")), "0")            'Y0432           計(2)
        ' The source comments switch to a different code series from here, but the code path does
        ' not change: DBNull becomes "0" and other values become grouped integers.
        J0051.Text = IIf(IsDBNull(Rd("tb1_J0051")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0051")), "0")            'Z0111           計(1)
        J0052.Text = IIf(IsDBNull(Rd("tb1_J0052")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0052")), "0")            'Z0121           (イ) 施設種類別給与費
        J0053.Text = IIf(IsDBNull(Rd("tb1_J0053")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0053")), "0")            'Z0131           (ロ) 施設種類以外の施設種類別給与費
        J0055.Text = IIf(IsDBNull(Rd("tb1_J0055")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0055")), "0")            'Z0132           計(2)
        J0056.Text = IIf(IsDBNull(Rd("tb1_J0056")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0056")), "0")            'Z0151           計(1)
        J0057.Text = IIf(IsDBNull(Rd("tb1_J0057")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0057")), "0")            'Z0161           (イ) 施設種類別給与費
        J0058.Text = IIf(IsDBNull(Rd("tb1_J0058")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0058")), "0")            'Z0171           (ロ) 施設種類以外の施設種類別給与費
        J0059.Text = IIf(IsDBNull(Rd("tb1_J0059")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0059")), "0")            'Z0172           計(2)
        ' A value with a fraction, such as 2500.4, shows as "2,500" because this pattern has no
        ' decimal placeholders. The fraction is visible only on the controls that use the
        ' eight-decimal pattern.
        J0061.Text = IIf(IsDBNull(Rd("tb1_J0061")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0061")), "0")            'Z0191           計(1)
        J0062.Text = IIf(IsDBNull(Rd("tb1_J0062")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0062")), "0")            'Z0201           (イ) 施設種類別給与費
        J0063.Text = IIf(IsDBNull(Rd("tb1_J0063")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0063")), "0")            'Z0211           (ロ) 施設種類以外の施設種類別給与費
        J0071.Text = IIf(IsDBNull(Rd("tb1_J0071")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0071")), "0")            'Z0212           計(2)
        J0072.Text = IIf(IsDBNull(Rd("tb1_J0072")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0072")), "0")            'Z0231           計(1)
        ' Lines labelled with a description instead of a code, like this one and J0085, get
        ' exactly the same conversion. No extra arithmetic or adjustment is applied to them here.
        J0073.Text = IIf(IsDBNull(Rd("tb1_J0073")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0073")), "0")            '不供与サービス費用 通所介護－課税 ##
        J0075.Text = IIf(IsDBNull(Rd("tb1_J0075")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0075")), "0")            'Z0251           計(1)
        ' The pattern takes effect only when the reader returns a numeric type for the column. A
        ' value that arrives as a string is printed as it is, with the pattern ignored.
        J0076.Text = IIf(IsDBNull(Rd("tb1_J0076")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0076")), "0")            'Z0252           (ｲ、ﾛのうち介護給付対象事業に係る給与費として設定した費用)
        J0078.Text = IIf(IsDBNull(Rd("tb1_J0078")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0078")), "0")            'Z0253           計(2)
        J0079.Text = IIf(IsDBNull(Rd("tb1_J0079")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0079")), "0")            'Z0271           計(1)
        J0081.Text = IIf(IsDBNull(Rd("tb1_J0081")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0081")), "0")            'Z0272           (ｲ、ﾛのうち介護給付対象事業に係る給与費として設定した費用)
        J0082.Text = IIf(IsDBNull(Rd("tb1_J0082")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0082")), "0")            'Z0273           計(2)
        J0083.Text = IIf(IsDBNull(Rd("tb1_J0083")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0083")), "0")            'Z0291           計(1)
        J0085.Text = IIf(IsDBNull(Rd("tb1_J0085")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0085")), "0")            '不供与サービス費用 福祉用具貸与－課税 ##
        J0086.Text = IIf(IsDBNull(Rd("tb1_J0086")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0086")), "0")            'Z0311           計(1)
        J0088.Text = IIf(IsDBNull(Rd("tb1_J0088")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0088")), "0")            'Z0312           (ｲ、ﾛのうち介護給付対象事業に係る給与費として設定した費用)
        J0089.Text = IIf(IsDBNull(Rd("tb1_J0089")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0089")), "0")            'Z0313           計(2)
        J0091.Text = IIf(IsDBNull(Rd("tb1_J0091")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0091")), "0")            'Z0331           計(1)
        J0092.Text = IIf(IsDBNull(Rd("tb1_J0092")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0092")), "0")            'Z0332           (ｲ、ﾛのうち介護給付対象事業に係る給与費として設定した費用)
        J0093.Text = IIf(IsDBNull(Rd("tb1_J0093")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0093")), "0")            'Z0333           計(2)
        J0095.Text = IIf(IsDBNull(Rd("tb1_J0095")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0095")), "0")            'Z0351           計(1)
        J0096.Text = IIf(IsDBNull(Rd("tb1_J0096")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0096")), "0")            'Z0352           計(2)
        J0098.Text = IIf(IsDBNull(Rd("tb1_J0098")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0098")), "0")            'Z0371           計(1)
        J0099.Text = IIf(IsDBNull(Rd("tb1_J0099")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0099")), "0")            'Z0372           計(2)
        J0101.Text = IIf(IsDBNull(Rd("tb1_J0101")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0101")), "0")            'Z0391           計(1)
        J0102.Text = IIf(IsDBNull(Rd("tb1_J0102")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0102")), "0")            'Z0392           計(2)
        ' The leading # placeholders do not cap the width. Digits beyond the pattern are still
        ' printed in full, so 12345678901 shows "12,345,678,901".
        J0103.Text = IIf(IsDBNull(Rd("tb1_J0103")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0103")), "0")            '「Ａ」から「Ｉ」の額                  A
        ' The P series uses the same shape and format as the earlier blocks, so a change to the
        ' display format has to be repeated on every line that should follow it.
        J0105.Text = IIf(IsDBNull(Rd("tb1_J0105")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0105")), "0")            'P0111           計(1)
        J0106.Text = IIf(IsDBNull(Rd("tb1_J0106")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0106")), "0")            'P0121           (イ) 施設種類別給与費
        J0108.Text = IIf(IsDBNull(Rd("tb1_J0108")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0108")), "0")            'P0131           (ロ) 施設種類以外の施設種類別給与費
        J0109.Text = IIf(IsDBNull(Rd("tb1_J0109")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0109")), "0")            'P0132           計(2)
        J0111.Text = IIf(IsDBNull(Rd("tb1_J0111")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0111")), "0")            'P0151           計(1)
        J0112.Text = IIf(IsDBNull(Rd("tb1_J0112")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0112")), "0")            'P0161           (イ) 施設種類別給与費
        J0113.Text = IIf(IsDBNull(Rd("tb1_J0113")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0113")), "0")            'P0171           (ロ) 施設種類以外の施設種類別給与費
        J0115.Text = IIf(IsDBNull(Rd("tb1_J0115")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0115")), "0")            'P0172           計(2)
        J0116.Text = IIf(IsDBNull(Rd("tb1_J0116")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0116")), "0")            'P0191           計(1)
        J0118.Text = IIf(IsDBNull(Rd("tb1_J0118")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0118")), "0")            'P0192           計(2)
        J0119.Text = IIf(IsDBNull(Rd("tb1_J0119")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0119")), "0")            'P0211           計(1)
        J0121.Text = IIf(IsDBNull(Rd("tb1_J0121")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0121")), "0")            'P0212           計(2)
        ' This method never hides, clears or disables a control for a zero or null value. Every
        ' control listed here receives text, at minimum "0".
        J0122.Text = IIf(IsDBNull(Rd("tb1_J0122")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0122")), "0")            '施設：通所介護－課税 45人以下
        J0123.Text = IIf(IsDBNull(Rd("tb1_J0123")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0123")), "0")            'P0311           計(1)
        J0131.Text = IIf(IsDBNull(Rd("tb1_J0131")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0131")), "0")            'P0312           計(1)
        J0132.Text = IIf(IsDBNull(Rd("tb1_J0132")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0132")), "0")            'P0321           (イ) 施設種類別給与費
        J0133.Text = IIf(IsDBNull(Rd("tb1_J0133")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0133")), "0")            'P0331           (ロ) 施設種類以外の施設種類別給与費
        J0135.Text = IIf(IsDBNull(Rd("tb1_J0135")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0135")), "0")            'P0332           計(2)
        J0136.Text = IIf(IsDBNull(Rd("tb1_J0136")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0136")), "0")            'Ｐ0331          (ｲ、ﾛのうち介護給付対象事業に係る給与費として設定した費用)
        J0137.Text = IIf(IsDBNull(Rd("tb1_J0137")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0137")), "0")            'P0351           計(1)
        J0138.Text = IIf(IsDBNull(Rd("tb1_J0138")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0138")), "0")            'P0352           計(2)
        ' Like the other descriptively labelled lines, this value is shown exactly as stored. It
        ' is neither combined with the neighbouring totals nor excluded from display.
        J0139.Text = IIf(IsDBNull(Rd("tb1_J0139")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0139")), "0")            '不供与サービス費用 認知症－課税 ##
        J0141.Text = IIf(IsDBNull(Rd("tb1_J0141")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0141")), "0")            'P0511           計(1)
        J0142.Text = IIf(IsDBNull(Rd("tb1_J0142")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0142")), "0")            'P0531           計(1)
        J0143.Text = IIf(IsDBNull(Rd("tb1_J0143")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0143")), "0")            'P0532 　　　　　(ｲ、ﾛのうち介護給付対象事業に係る給与費として設定した費用)
        J0145.Text = IIf(IsDBNull(Rd("tb1_J0145")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0145")), "0")            'P0555           計(1)
        J0146.Text = IIf(IsDBNull(Rd("tb1_J0146")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0146")), "0")            'P0556           計(2)
        J0147.Text = IIf(IsDBNull(Rd("tb1_J0147")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0147")), "0")            'P0571           計(1)
        J0148.Text = IIf(IsDBNull(Rd("tb1_J0148")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0148")), "0")            'P0572           計(2)
        J0149.Text = IIf(IsDBNull(Rd("tb1_J0149")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0149")), "0")            '   　　　　　　不供与サービス費用 認知症（介護予防）－課税 ##
        J0151.Text = IIf(IsDBNull(Rd("tb1_J0151")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0151")), "0")            'Z0511           計(1)
        J0152.Text = IIf(IsDBNull(Rd("tb1_J0152")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0152")), "0")            'Z0531           計(1)
        J0161.Text = IIf(IsDBNull(Rd("tb1_J0161")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0161")), "0")            'Z0532 　　　　　(ｲ、ﾛのうち介護給付対象事業に係る給与費として設定した費用)
        J0162.Text = IIf(IsDBNull(Rd("tb1_J0162")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0162")), "0")            'Z0555           計(1)
        J0163.Text = IIf(IsDBNull(Rd("tb1_J0163")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0163")), "0")            'Z0556           計(2)
        J0165.Text = IIf(IsDBNull(Rd("tb1_J0165")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0165")), "0")            'Z0571           計(1)
        J0166.Text = IIf(IsDBNull(Rd("tb1_J0166")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0166")), "0")            'Z0572           計(2)
        J0167.Text = IIf(IsDBNull(Rd("tb1_J0167")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0167")), "0")            '不供与サービス費用 認知症対応－課税 ##
        ' The Q block starts here. It follows the same per-column null test and integer format,
        ' and it reads its values from the same current row as every block above.
        J0168.Text = IIf(IsDBNull(Rd("tb1_J0168")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0168")), "0")            'Q0111           計(1)
        J0169.Text = IIf(IsDBNull(Rd("tb1_J0169")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0169")), "0")            'Q0121           (イ) 施設種類別給与費
        J0171.Text = IIf(IsDBNull(Rd("tb1_J0171")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0171")), "0")            'Q0131           (ロ) 施設種類以外の施設種類別給与費
        J0172.Text = IIf(IsDBNull(Rd("tb1_J0172")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0172")), "0")            'Q0132           計(2)
        J0173.Text = IIf(IsDBNull(Rd("tb1_J0173")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0173")), "0")            'Q0151           計(1)
        ' Some groups, including this one, lack the (イ) and (ロ) pair. Because each line stands
        ' alone, a missing part has no effect on the total displayed beside it.
        J0175.Text = IIf(IsDBNull(Rd("tb1_J0175")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0175")), "0")            'Q0171           (ｲ、ﾛのうち介護給付対象事業に係る給与費として設定した費用)
        J0176.Text = IIf(IsDBNull(Rd("tb1_J0176")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0176")), "0")            'Q0172           計(2)
        J0177.Text = IIf(IsDBNull(Rd("tb1_J0177")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0177")), "0")            'Q0191           計(1)
        J0178.Text = IIf(IsDBNull(Rd("tb1_J0178")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0178")), "0")            'Q0197           (ｲ、ﾛのうち介護給付対象事業に係る給与費として設定した費用)
        J0179.Text = IIf(IsDBNull(Rd("tb1_J0179")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0179")), "0")            'Q0211           計(1)
        J0181.Text = IIf(IsDBNull(Rd("tb1_J0181")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0181")), "0")            '不供与サービス費用 認知症（短期）－課税 ##
        ' J0182, J0191 and J0192 display the totals labelled A-1, B-1 and C-1 in the source
        ' comments. They are read straight from their columns and are not summed on the page.
        J0182.Text = IIf(IsDBNull(Rd("tb1_J0182")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0182")), "0")            'Q0231           計A-1
        J0191.Text = IIf(IsDBNull(Rd("tb1_J0191")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0191")), "0")            'Q0232           計B-1
        J0192.Text = IIf(IsDBNull(Rd("tb1_J0192")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0192")), "0")            'Q0233           計C-1(介護給付事
        ' The last display line returns to the eight-decimal format used for J0001, so its
        ' fraction is kept. For example, 0.75 shows "0.75000000", whereas the grouped integer
        ' pattern would show "1".
        J0193.Text = IIf(IsDBNull(Rd("tb1_J0193")) = False, String.Format("{0:###0.00000000}", Rd("tb1_J0193")), "0")            '「Ａ」から「Ｃ」の額

        ' Slot 0 is reset to an empty string on every call, so any earlier content is cleared
        ' before the array is stored. Both slots 0 and 1 are written, so the array must hold at
        ' least two elements or these assignments throw.
        gupdchk(0) = ""
        ' Unlike the display columns, tb1_UPDCHK gets no IsDBNull test and no formatting. The
        ' reader's value is stored as returned, subject only to the element type of gupdchk.
        gupdchk(1) = Rd("tb1_UPDCHK")
        ' Storing the array under "UpdChk" lets later requests in the same session read this row's
        ' check value. Each call overwrites the entry, so only the value from the most recently
        ' loaded row remains there.
        Session("UpdChk") = gupdchk

        ' Assigning to the function name sets its return value. This is the only assignment and
        ' nothing returns early, so the method yields True whenever it completes and reports
        ' failure only by throwing.
        Gamen_Set = True

    End Function

End Class
