' Loads one database row into the page's display fields and records an update-check value from
' that row in session state. Gamen_Set takes an ODBC reader that the caller has already moved onto
' a row and copies each tb1_Jxxxx column into the text control with the same Jxxxx suffix. Every
' numeric column is formatted for display, and a null column is shown as the literal "0". After
' the fields are filled, it writes the row's tb1_UPDCHK value into the shared gupdchk array and
' stores that array in Session under "UpdChk" for the update check that the header comment names.
' The function has a single exit, so it returns True whenever no exception escapes.
Option Explicit On

Imports System.Data.Odbc
Imports TALBETRA.CmnModule

Partial Public Class J07032画
    Inherits System.Web.UI.Page

    '********************************************************************************
    '* 処理名      : 入力内容の表示 Function
    '* 機能        : 保存されている入力内容を画面に表示する。
    '* 戻り値      :  True: 更新チェックＯＫ
    '*            : False: 更新チェックＮＧ
    '* 備考        :
    '********************************************************************************
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        ' 貸借対照表

        J0001.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), String.Format("{0:###0.00000000}", Rd("tb1_J0001")), "0")
        ' Each of these lines follows the same rule: a non-null column is formatted with
        ' "###,###,###,##0" and a null column shows "0". The pattern groups digits with the
        ' current culture's group separator, rounds away the fractional part, and always prints at
        ' least one digit. Examples: 1234567 becomes "1,234,567", 5 becomes "5", 0 becomes "0",
        ' -4200 becomes "-4,200" and 1234.6 becomes "1,235". Grouping repeats past the
        ' placeholders shown, so 1234567890123 becomes "1,234,567,890,123". IIf evaluates both of
        ' its arguments, so String.Format runs even when the column is null, and that result is
        ' then discarded.
        J0011.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")        'W1
        J0012.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")        'W2
        J0013.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")        'W4
        J0015.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")        'W5
        J0016.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")        'W6
        J0017.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0017")), "0")        'W7
        J0018.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")        'W8
        J0019.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")        'W9
        ' The reader is indexed by column name. Every tb1_ name used here must therefore be
        ' present in the caller's result set, or reading it raises an exception partway through
        ' and leaves the earlier controls already filled.
        J0021.Text = IIf(Not IsDBNull(Rd("tb1_J0021")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0021")), "0")        'W10
        J0022.Text = IIf(Not IsDBNull(Rd("tb1_J0022")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0022")), "0")        'W11
        J0023.Text = IIf(Not IsDBNull(Rd("tb1_J0023")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0023")), "0")        'W12
        J0025.Text = IIf(Not IsDBNull(Rd("tb1_J0025")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0025")), "0")        'W13
        J0026.Text = IIf(Not IsDBNull(Rd("tb1_J0026")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0026")), "0")        'W15
        J0027.Text = IIf(Not IsDBNull(Rd("tb1_J0027")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0027")), "0")        'W16
        J0028.Text = IIf(Not IsDBNull(Rd("tb1_J0028")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0028")), "0")        'W17
        J0029.Text = IIf(Not IsDBNull(Rd("tb1_J0029")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0029")), "0")        'W18
        J0031.Text = IIf(Not IsDBNull(Rd("tb1_J0031")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0031")), "0")        'W19
        J0032.Text = IIf(Not IsDBNull(Rd("tb1_J0032")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0032")), "0")        'W20
        J0033.Text = IIf(Not IsDBNull(Rd("tb1_J0033")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0033")), "0")        'W22
        J0035.Text = IIf(Not IsDBNull(Rd("tb1_J0035")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0035")), "0")        'W23
        J0036.Text = IIf(Not IsDBNull(Rd("tb1_J0036")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0036")), "0")        'W24
        J0037.Text = IIf(Not IsDBNull(Rd("tb1_J0037")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0037")), "0")        'W25
        J0038.Text = IIf(Not IsDBNull(Rd("tb1_J0038")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0038")), "0")        'W26
        J0039.Text = IIf(Not IsDBNull(Rd("tb1_J0039")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0039")), "0")        'W27
        ' Control and column suffixes are not consecutive; J0039 is followed by J0041, and J0043
        ' by J0045. Only the columns listed here are copied, so adding a field needs a control on
        ' the page, a column in the query, and a line like this one.
        J0041.Text = IIf(Not IsDBNull(Rd("tb1_J0041")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0041")), "0")        'W28
        J0042.Text = IIf(Not IsDBNull(Rd("tb1_J0042")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0042")), "0")        'W29
        J0043.Text = IIf(Not IsDBNull(Rd("tb1_J0043")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0043")), "0")        'W30
        J0045.Text = IIf(Not IsDBNull(Rd("tb1_J0045")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0045")), "0")        'W31
        J0046.Text = IIf(Not IsDBNull(Rd("tb1_J0046")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0046")), "0")        'W32
        J0047.Text = IIf(Not IsDBNull(Rd("tb1_J0047")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0047")), "0")        'W33
        J0048.Text = IIf(Not IsDBNull(Rd("tb1_J0048")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0048")), "0")        'W34
        J0049.Text = IIf(Not IsDBNull(Rd("tb1_J0049")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0049")), "0")        'W35
        J0051.Text = IIf(Not IsDBNull(Rd("tb1_J0051")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0051")), "0")        'W36
        J0052.Text = IIf(Not IsDBNull(Rd("tb1_J0052")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0052")), "0")        'W37
        J0053.Text = IIf(Not IsDBNull(Rd("tb1_J0053")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0053")), "0")        'W38
        J0055.Text = IIf(Not IsDBNull(Rd("tb1_J0055")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0055")), "0")        'W39
        J0056.Text = IIf(Not IsDBNull(Rd("tb1_J0056")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0056")), "0")        'W40
        J0057.Text = IIf(Not IsDBNull(Rd("tb1_J0057")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0057")), "0")        'W41
        J0058.Text = IIf(Not IsDBNull(Rd("tb1_J0058")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0058")), "0")        'W43
        J0059.Text = IIf(Not IsDBNull(Rd("tb1_J0059")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0059")), "0")        'W44
        J0061.Text = IIf(Not IsDBNull(Rd("tb1_J0061")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0061")), "0")        'W45
        J0062.Text = IIf(Not IsDBNull(Rd("tb1_J0062")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0062")), "0")        'W46
        J0063.Text = IIf(Not IsDBNull(Rd("tb1_J0063")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0063")), "0")        'W47
        ' The suffixes jump from J0063 to J0071 here, and later J0076 is followed by J0078. The
        ' trailing W labels do not follow the suffixes either. Match new lines by the control and
        ' column names, not by counting.
        J0071.Text = IIf(Not IsDBNull(Rd("tb1_J0071")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0071")), "0")        'W48
        J0072.Text = IIf(Not IsDBNull(Rd("tb1_J0072")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0072")), "0")        'W49
        J0073.Text = IIf(Not IsDBNull(Rd("tb1_J0073")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0073")), "0")        'W51
        J0075.Text = IIf(Not IsDBNull(Rd("tb1_J0075")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0075")), "0")        'W52
        J0076.Text = IIf(Not IsDBNull(Rd("tb1_J0076")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0076")), "0")        'W53
        J0078.Text = IIf(Not IsDBNull(Rd("tb1_J0078")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0078")), "0")        'W54
        J0079.Text = IIf(Not IsDBNull(Rd("tb1_J0079")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0079")), "0")        'W55
        J0081.Text = IIf(Not IsDBNull(Rd("tb1_J0081")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0081")), "0")        'W56
        J0082.Text = IIf(Not IsDBNull(Rd("tb1_J0082")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0082")), "0")        'W57
        J0083.Text = IIf(Not IsDBNull(Rd("tb1_J0083")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0083")), "0")        'W58
        J0085.Text = IIf(Not IsDBNull(Rd("tb1_J0085")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0085")), "0")        'W59
        J0086.Text = IIf(Not IsDBNull(Rd("tb1_J0086")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0086")), "0")        'W60
        J0088.Text = IIf(Not IsDBNull(Rd("tb1_J0088")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0088")), "0")        'W61
        J0089.Text = IIf(Not IsDBNull(Rd("tb1_J0089")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0089")), "0")        'W62
        J0091.Text = IIf(Not IsDBNull(Rd("tb1_J0091")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0091")), "0")        'W63
        J0092.Text = IIf(Not IsDBNull(Rd("tb1_J0092")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0092")), "0")        'W64
        J0093.Text = IIf(Not IsDBNull(Rd("tb1_J0093")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0093")), "0")        'W65
        J0095.Text = IIf(Not IsDBNull(Rd("tb1_J0095")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0095")), "0")        'W66
        J0096.Text = IIf(Not IsDBNull(Rd("tb1_J0096")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0096")), "0")        'W67
        J0098.Text = IIf(Not IsDBNull(Rd("tb1_J0098")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0098")), "0")        'W68
        J0099.Text = IIf(Not IsDBNull(Rd("tb1_J0099")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0099")), "0")        'W69
        J0101.Text = IIf(Not IsDBNull(Rd("tb1_J0101")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0101")), "0")        'W70
        J0102.Text = IIf(Not IsDBNull(Rd("tb1_J0102")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0102")), "0")        'W71
        J0103.Text = IIf(Not IsDBNull(Rd("tb1_J0103")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0103")), "0")        'W72
        J0105.Text = IIf(Not IsDBNull(Rd("tb1_J0105")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0105")), "0")        'W73
        J0106.Text = IIf(Not IsDBNull(Rd("tb1_J0106")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0106")), "0")        'W74
        J0108.Text = IIf(Not IsDBNull(Rd("tb1_J0108")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0108")), "0")        'W75
        J0109.Text = IIf(Not IsDBNull(Rd("tb1_J0109")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0109")), "0")        'W76
        J0111.Text = IIf(Not IsDBNull(Rd("tb1_J0111")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0111")), "0")        'W77
        J0112.Text = IIf(Not IsDBNull(Rd("tb1_J0112")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0112")), "0")        'W78
        J0113.Text = IIf(Not IsDBNull(Rd("tb1_J0113")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0113")), "0")        'W80
        J0115.Text = IIf(Not IsDBNull(Rd("tb1_J0115")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0115")), "0")        'W81
        J0116.Text = IIf(Not IsDBNull(Rd("tb1_J0116")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0116")), "0")        'W82
        J0118.Text = IIf(Not IsDBNull(Rd("tb1_J0118")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0118")), "0")        'W83
        J0119.Text = IIf(Not IsDBNull(Rd("tb1_J0119")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0119")), "0")        'W84
        ' The same integer pattern applies even if the column carries decimals. A value of 99.4
        ' displays as "99", so the text box never shows the fractional part of these amounts.
        J0121.Text = IIf(Not IsDBNull(Rd("tb1_J0121")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0121")), "0")        'W90
        J0122.Text = IIf(Not IsDBNull(Rd("tb1_J0122")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0122")), "0")        'W91
        J0123.Text = IIf(Not IsDBNull(Rd("tb1_J0123")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0123")), "0")        'W92
        J0131.Text = IIf(Not IsDBNull(Rd("tb1_J0131")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0131")), "0")        'W93
        J0132.Text = IIf(Not IsDBNull(Rd("tb1_J0132")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0132")), "0")        'W94
        J0133.Text = IIf(Not IsDBNull(Rd("tb1_J0133")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0133")), "0")        'W95
        J0135.Text = IIf(Not IsDBNull(Rd("tb1_J0135")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0135")), "0")        'W96
        J0136.Text = IIf(Not IsDBNull(Rd("tb1_J0136")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0136")), "0")        'W97
        J0137.Text = IIf(Not IsDBNull(Rd("tb1_J0137")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0137")), "0")        'W98
        J0138.Text = IIf(Not IsDBNull(Rd("tb1_J0138")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0138")), "0")        'W99
        J0139.Text = IIf(Not IsDBNull(Rd("tb1_J0139")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0139")), "0")        'W100
        J0141.Text = IIf(Not IsDBNull(Rd("tb1_J0141")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0141")), "0")        'W101
        J0142.Text = IIf(Not IsDBNull(Rd("tb1_J0142")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0142")), "0")        'W102
        J0143.Text = IIf(Not IsDBNull(Rd("tb1_J0143")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0143")), "0")        'W103
        J0145.Text = IIf(Not IsDBNull(Rd("tb1_J0145")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0145")), "0")        'W104
        J0146.Text = IIf(Not IsDBNull(Rd("tb1_J0146")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0146")), "0")        'W105
        J0147.Text = IIf(Not IsDBNull(Rd("tb1_J0147")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0147")), "0")        'W106
        J0148.Text = IIf(Not IsDBNull(Rd("tb1_J0148")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0148")), "0")        'W107
        J0149.Text = IIf(Not IsDBNull(Rd("tb1_J0149")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0149")), "0")        'W108
        J0151.Text = IIf(Not IsDBNull(Rd("tb1_J0151")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0151")), "0")        'W109
        J0152.Text = IIf(Not IsDBNull(Rd("tb1_J0152")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0152")), "0")        'W110
        ' The separators come from the thread's current culture, because String.Format is called
        ' without a format provider. The same value can display with different separators under a
        ' different culture setting.
        J0161.Text = IIf(Not IsDBNull(Rd("tb1_J0161")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0161")), "0")        'W111
        J0162.Text = IIf(Not IsDBNull(Rd("tb1_J0162")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0162")), "0")        'W112
        J0163.Text = IIf(Not IsDBNull(Rd("tb1_J0163")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0163")), "0")        'W113
        J0165.Text = IIf(Not IsDBNull(Rd("tb1_J0165")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0165")), "0")        'W114
        J0166.Text = IIf(Not IsDBNull(Rd("tb1_J0166")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0166")), "0")        'W115
        J0167.Text = IIf(Not IsDBNull(Rd("tb1_J0167")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0167")), "0")        'W116
        J0168.Text = IIf(Not IsDBNull(Rd("tb1_J0168")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0168")), "0")        'W117
        J0169.Text = IIf(Not IsDBNull(Rd("tb1_J0169")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0169")), "0")        'W118
        J0171.Text = IIf(Not IsDBNull(Rd("tb1_J0171")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0171")), "0")        'W119
        J0172.Text = IIf(Not IsDBNull(Rd("tb1_J0172")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0172")), "0")        'W120
        J0173.Text = IIf(Not IsDBNull(Rd("tb1_J0173")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0173")), "0")        'W121
        J0175.Text = IIf(Not IsDBNull(Rd("tb1_J0175")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0175")), "0")        'W122
        J0176.Text = IIf(Not IsDBNull(Rd("tb1_J0176")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0176")), "0")        'W123
        J0177.Text = IIf(Not IsDBNull(Rd("tb1_J0177")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0177")), "0")        'W124
        J0178.Text = IIf(Not IsDBNull(Rd("tb1_J0178")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0178")), "0")        'W125
        J0179.Text = IIf(Not IsDBNull(Rd("tb1_J0179")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0179")), "0")        'W126
        J0181.Text = IIf(Not IsDBNull(Rd("tb1_J0181")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0181")), "0")        'W127
        J0182.Text = IIf(Not IsDBNull(Rd("tb1_J0182")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0182")), "0")        'W128
        ' This is the last of the integer-formatted lines. Everything from J0011 through J0192
        ' uses the grouped whole-number pattern, and only the first and last fields in this method
        ' use the eight-decimal pattern.
        J0191.Text = IIf(Not IsDBNull(Rd("tb1_J0191")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0191")), "0")        'W130
        J0192.Text = IIf(Not IsDBNull(Rd("tb1_J0192")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0192")), "0")        'W131
        ' Like J0001 at the top of the method, this field uses "###0.00000000": eight fixed
        ' decimals with no digit grouping. For example, 0.125 becomes "0.12500000" and 12345.6
        ' becomes "12345.60000000". A null column still displays the bare "0", not "0.00000000",
        ' so a null and a stored zero look different in these two fields.
        J0193.Text = IIf(Not IsDBNull(Rd("tb1_J0193")), String.Format("{0:###0.00000000}", Rd("tb1_J0193")), "0")

        ' 更新チェック用Sessionデータセット
        gupdchk(0) = ""
        ' Element 1 takes the row's update-check column through CStr. Unlike the display fields
        ' there is no IsDBNull test, so the caller's row must have a non-null tb1_UPDCHK or CStr
        ' raises an exception here. Element 0 is reset to an empty string first, so no value from
        ' an earlier row survives in that slot.
        gupdchk(1) = CStr(Rd("tb1_UPDCHK"))
        ' The array is stored under the session key "UpdChk", so a later request in the same
        ' session can read back the value captured when this row was displayed. This line must run
        ' after element 1 is set. gupdchk is shared class state that is not declared in this
        ' method, so it must already be an array with at least two elements before this method
        ' runs.
        Session("UpdChk") = gupdchk

        ' This is the only return in the method, so the False result described in the header never
        ' comes from this body. A failure here shows up as an exception instead, for example from
        ' a missing column or a null update-check value, and callers should not rely on False to
        ' detect it.
        Return True

    End Function

End Class
