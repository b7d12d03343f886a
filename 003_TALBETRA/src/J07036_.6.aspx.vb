' Fills the page's display controls from one database row read through ODBC. Gamen_Set reads each
' tb1_J column of the row the caller's reader is already positioned on, formats it as text and
' writes it into the control of the same J number. Two columns get a fixed eight-decimal format
' and every other column gets a grouped whole-number format, with database nulls shown as "0".
' After all display columns are set, the row's tb1_UPDCHK value is placed in the shared gupdchk
' array, and that array is stored in session state under "UpdChk". The caller must open the reader
' and advance it onto a row before calling, because every column access reads the current row.
Imports System.Data.Odbc
Imports System.Web.UI

Partial Public Class J07036画
    Inherits System.Web.UI.Page

    '------------------------------------------------------------------------------------------
    '   格納データの画面セット
    '------------------------------------------------------------------------------------------
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean
        ' Every assignment below follows the same pattern: IIf tests the column for DBNull and
        ' keeps either the formatted value or the literal "0". IIf is an ordinary function, so
        ' both branches are evaluated before the choice is made; the null test only decides which
        ' string is kept. Each column name must exist in the reader's result set, or the indexer
        ' throws and the remaining controls stay unset. This first column uses "###0.00000000",
        ' which always prints eight decimals and rounds past them: 1.5 becomes "1.50000000" and
        ' 0.123456789 becomes "0.12345679".
        J0001.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, String.Format("{0:###0.00000000}", Rd("tb1_J0001")), "0")                                 '1
        ' From here on, "###,###,###,##0" writes whole numbers with the current culture's group
        ' separator and no decimals, rounding any fraction: 1234567.6 shows as "1,234,568". The
        ' count of # signs does not cap the width, so 1234567890123 still prints in full as
        ' "1,234,567,890,123". Because of the final 0 placeholder, a stored zero prints as "0", so
        ' on screen a zero and a null look the same.
        J0011.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")                                 '１
        J0012.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")                                 '２
        J0013.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")                                 '３
        ' The subtotal is shown exactly as stored in tb1_J0015. Nothing in this method adds up the
        ' lines above it, so a mismatch between the parts and the subtotal would be displayed
        ' without any check.
        J0015.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")      '          小　計 (1)
        J0016.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")                                 '前年度繰入金　
        J0017.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0017")), "0")         '一般会計繰入金
        J0018.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")         '基金繰入金
        ' The subtotals (2) and (3) work the same way as (1). Each is read from its own column and
        ' shown as is.
        J0019.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")      '          小　計 (2)
        J0021.Text = IIf(IsDBNull(Rd("tb1_J0021")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0021")), "0")    '連合会会費
        J0022.Text = IIf(IsDBNull(Rd("tb1_J0022")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0022")), "0")    '連合会費その他支出
        J0023.Text = IIf(IsDBNull(Rd("tb1_J0023")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0023")), "0")      '          小　計 (3)
        ' The grand total is also taken directly from its column rather than summed here. A change
        ' to any line item therefore has no effect on the displayed total unless the stored column
        ' changes too.
        J0025.Text = IIf(IsDBNull(Rd("tb1_J0025")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0025")), "0")      '歳　出　合計
        ' A negative stored balance keeps its minus sign, because the pattern has a single section
        ' with no separate negative layout. For example, -250000 shows as "-250,000".
        J0026.Text = IIf(IsDBNull(Rd("tb1_J0026")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0026")), "0")      '歳入歳出差引残額
        J0027.Text = IIf(IsDBNull(Rd("tb1_J0027")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0027")), "0")                                 '４
        J0028.Text = IIf(IsDBNull(Rd("tb1_J0028")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0028")), "0")                                 '５
        J0029.Text = IIf(IsDBNull(Rd("tb1_J0029")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0029")), "0")                                 '６
        J0031.Text = IIf(IsDBNull(Rd("tb1_J0031")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0031")), "0")      '          小　計 (1)
        J0032.Text = IIf(IsDBNull(Rd("tb1_J0032")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0032")), "0")                                 '連合会会費
        J0033.Text = IIf(IsDBNull(Rd("tb1_J0033")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0033")), "0")      '          小　計 (2)
        J0035.Text = IIf(IsDBNull(Rd("tb1_J0035")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0035")), "0")      '次期繰越金
        J0036.Text = IIf(IsDBNull(Rd("tb1_J0036")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0036")), "0")                                 '７
        J0037.Text = IIf(IsDBNull(Rd("tb1_J0037")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0037")), "0")                                 '８
        J0038.Text = IIf(IsDBNull(Rd("tb1_J0038")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0038")), "0")                                 '９
        J0039.Text = IIf(IsDBNull(Rd("tb1_J0039")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0039")), "0")                                 '10
        J0041.Text = IIf(IsDBNull(Rd("tb1_J0041")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0041")), "0")    '臨時給付事業　小計1
        ' Each (再掲) row reads its own column. It is not copied from the row it restates, so the
        ' two values can differ on screen.
        J0042.Text = IIf(IsDBNull(Rd("tb1_J0042")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0042")), "0")    '（再掲）全国国保会
        J0043.Text = IIf(IsDBNull(Rd("tb1_J0043")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0043")), "0")      '          小　計 (2)
        J0045.Text = IIf(IsDBNull(Rd("tb1_J0045")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0045")), "0")      '期末資金残高
        J0046.Text = IIf(IsDBNull(Rd("tb1_J0046")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0046")), "0")                                 '11
        J0047.Text = IIf(IsDBNull(Rd("tb1_J0047")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0047")), "0")                                 '12
        J0048.Text = IIf(IsDBNull(Rd("tb1_J0048")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0048")), "0")                                 '13
        ' Control names are not consecutive: J0044 is followed by J0045 and J0049 by J0051. Each
        ' control is paired only with the tb1_ column of the same number.
        J0049.Text = IIf(IsDBNull(Rd("tb1_J0049")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0049")), "0")      '○
        J0051.Text = IIf(IsDBNull(Rd("tb1_J0051")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0051")), "0")      '基金積立金
        J0052.Text = IIf(IsDBNull(Rd("tb1_J0052")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0052")), "0")     '(再掲)定額運用基金金
        J0053.Text = IIf(IsDBNull(Rd("tb1_J0053")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0053")), "0")      '          小　計 (1)
        J0055.Text = IIf(IsDBNull(Rd("tb1_J0055")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0055")), "0")      '財政安定化基金納付金
        J0056.Text = IIf(IsDBNull(Rd("tb1_J0056")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0056")), "0")                                 '14
        J0057.Text = IIf(IsDBNull(Rd("tb1_J0057")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0057")), "0")                                 '15
        J0058.Text = IIf(IsDBNull(Rd("tb1_J0058")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0058")), "0")                                 '16
        ' Subtotal (2) of this block is again a stored value. It is not derived from J0056 to
        ' J0058.
        J0059.Text = IIf(IsDBNull(Rd("tb1_J0059")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0059")), "0")      '          小　計 (2)
        J0061.Text = IIf(IsDBNull(Rd("tb1_J0061")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0061")), "0")      '合　計
        J0062.Text = IIf(IsDBNull(Rd("tb1_J0062")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0062")), "0")                                 '17
        ' The blocks from here on repeat the same subtotal and total layout for separate accounts.
        ' Every value still goes through the identical null test and whole-number format.
        J0071.Text = IIf(IsDBNull(Rd("tb1_J0071")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0071")), "0")      '医療勘定　小計
        J0072.Text = IIf(IsDBNull(Rd("tb1_J0072")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0072")), "0")      '国定負担金
        J0073.Text = IIf(IsDBNull(Rd("tb1_J0073")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0073")), "0")      '   小　計   (1)
        ' Count rows such as beds and persons use the same money-style grouping as amounts. For
        ' example, 12345 shows as "12,345".
        J0075.Text = IIf(IsDBNull(Rd("tb1_J0075")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0075")), "0")      '病床数・木数・小計
        J0076.Text = IIf(IsDBNull(Rd("tb1_J0076")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0076")), "0")      '  小       計　(2)
        J0078.Text = IIf(IsDBNull(Rd("tb1_J0078")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0078")), "0")                                 '18
        J0079.Text = IIf(IsDBNull(Rd("tb1_J0079")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0079")), "0")      '    保 険 料
        J0081.Text = IIf(IsDBNull(Rd("tb1_J0081")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0081")), "0")    '介護納付金　小計
        J0082.Text = IIf(IsDBNull(Rd("tb1_J0082")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0082")), "0")      '   小　計　(1)
        ' A person-count subtotal is shown as stored. Its format rounds away any fraction, so 10.5
        ' in the column would display as "11".
        J0083.Text = IIf(IsDBNull(Rd("tb1_J0083")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0083")), "0")    '納付人員・小計
        J0085.Text = IIf(IsDBNull(Rd("tb1_J0085")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0085")), "0")      '     小  計  (2)
        J0086.Text = IIf(IsDBNull(Rd("tb1_J0086")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0086")), "0")      '   保 険 料　(3)
        J0088.Text = IIf(IsDBNull(Rd("tb1_J0088")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0088")), "0")      '支援金納付金　小計
        J0089.Text = IIf(IsDBNull(Rd("tb1_J0089")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0089")), "0")      '   小　計　(1)
        J0091.Text = IIf(IsDBNull(Rd("tb1_J0091")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0091")), "0")      '国定負担金
        J0092.Text = IIf(IsDBNull(Rd("tb1_J0092")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0092")), "0")      '    小　計　(2)
        J0093.Text = IIf(IsDBNull(Rd("tb1_J0093")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0093")), "0")      '前期調整額
        J0095.Text = IIf(IsDBNull(Rd("tb1_J0095")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0095")), "0")      '    小　計　(3)
        J0096.Text = IIf(IsDBNull(Rd("tb1_J0096")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0096")), "0")      '納付人員・小計
        J0098.Text = IIf(IsDBNull(Rd("tb1_J0098")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0098")), "0")      '    小　計　(4)
        ' Numbered labels such as (5) only order the rows on screen. This code keeps no relation
        ' between them.
        J0099.Text = IIf(IsDBNull(Rd("tb1_J0099")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0099")), "0")      '  保険料等(5)
        J0101.Text = IIf(IsDBNull(Rd("tb1_J0101")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0101")), "0")      '共同事業拠出金　小計
        J0102.Text = IIf(IsDBNull(Rd("tb1_J0102")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0102")), "0")      '   小　計　(1)
        J0103.Text = IIf(IsDBNull(Rd("tb1_J0103")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0103")), "0")      '国定負担金
        J0105.Text = IIf(IsDBNull(Rd("tb1_J0105")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0105")), "0")      '    小　計　(2)
        J0106.Text = IIf(IsDBNull(Rd("tb1_J0106")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0106")), "0")      '前期調整額
        J0108.Text = IIf(IsDBNull(Rd("tb1_J0108")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0108")), "0")      '    小　計　(3)
        J0109.Text = IIf(IsDBNull(Rd("tb1_J0109")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0109")), "0")      '納付人員・小計
        J0111.Text = IIf(IsDBNull(Rd("tb1_J0111")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0111")), "0")    '事務費拠出金　小計
        J0112.Text = IIf(IsDBNull(Rd("tb1_J0112")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0112")), "0")      '   小　計　(1)
        J0113.Text = IIf(IsDBNull(Rd("tb1_J0113")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0113")), "0")    '納付人員・小計
        J0115.Text = IIf(IsDBNull(Rd("tb1_J0115")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0115")), "0")      '    小　計　(2)
        J0116.Text = IIf(IsDBNull(Rd("tb1_J0116")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0116")), "0")      '    保険料等
        J0118.Text = IIf(IsDBNull(Rd("tb1_J0118")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0118")), "0")    '保険財政共同安定化事業拠出金　計
        J0119.Text = IIf(IsDBNull(Rd("tb1_J0119")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0119")), "0")      '保険料等
        J0121.Text = IIf(IsDBNull(Rd("tb1_J0121")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0121")), "0")      '保険事業費納付金
        J0122.Text = IIf(IsDBNull(Rd("tb1_J0122")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0122")), "0")      '保険料等
        J0131.Text = IIf(IsDBNull(Rd("tb1_J0131")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0131")), "0")      '特定健康診査等拠出金
        J0132.Text = IIf(IsDBNull(Rd("tb1_J0132")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0132")), "0")      '     小　計
        J0133.Text = IIf(IsDBNull(Rd("tb1_J0133")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0133")), "0")      '保険料等
        J0135.Text = IIf(IsDBNull(Rd("tb1_J0135")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0135")), "0")    '出産育児一時金等納付金　小計
        '①１００分百
        J0136.Text = IIf(IsDBNull(Rd("tb1_J0136")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0136")), "0")    '予算計上分人員数１００分の百
        ' Under the ① heading, this subtotal and the one two lines below come from separate
        ' columns. Neither is computed from the person counts between them.
        J0137.Text = IIf(IsDBNull(Rd("tb1_J0137")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0137")), "0")    '  小　計
        J0138.Text = IIf(IsDBNull(Rd("tb1_J0138")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0138")), "0")    '前期繰越分人員数　小計
        J0139.Text = IIf(IsDBNull(Rd("tb1_J0139")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0139")), "0")    '     小　計
        '②算定額超過分１００分の百
        J0141.Text = IIf(IsDBNull(Rd("tb1_J0141")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0141")), "0")    '予算計上分人員数１００分の百
        ' The ② block mirrors the ① block one for one, with J0141 to J0145 in place of J0136 to
        ' J0139.
        J0142.Text = IIf(IsDBNull(Rd("tb1_J0142")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0142")), "0")    '  小　計
        J0143.Text = IIf(IsDBNull(Rd("tb1_J0143")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0143")), "0")    '前期繰越分人員数　小計
        J0145.Text = IIf(IsDBNull(Rd("tb1_J0145")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0145")), "0")    '     小　計
        J0146.Text = IIf(IsDBNull(Rd("tb1_J0146")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0146")), "0")    '   保険料等
        J0147.Text = IIf(IsDBNull(Rd("tb1_J0147")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0147")), "0")    '国民健康保険特別対策事業費納付金
        J0148.Text = IIf(IsDBNull(Rd("tb1_J0148")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0148")), "0")    '   保険料等
        ' The two high-cost joint-project columns, this one and J0151, are set independently of
        ' each other. No total of the two is formed on this page.
        J0149.Text = IIf(IsDBNull(Rd("tb1_J0149")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0149")), "0")    '高額医療費共同事業医療費拠出金
        J0151.Text = IIf(IsDBNull(Rd("tb1_J0151")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0151")), "0")    '高額医療費共同事業事業費拠出金
        J0152.Text = IIf(IsDBNull(Rd("tb1_J0152")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0152")), "0")    '   保険料等
        J0161.Text = IIf(IsDBNull(Rd("tb1_J0161")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0161")), "0")      '保険財政共同安定化事業拠出金　計
        ' This block repeats the subtotal (1) to (4) sequence used earlier. Each control is still
        ' filled only from its matching tb1_ column.
        J0162.Text = IIf(IsDBNull(Rd("tb1_J0162")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0162")), "0")      '  小　計　(1)
        J0163.Text = IIf(IsDBNull(Rd("tb1_J0163")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0163")), "0")      '国定負担金
        J0165.Text = IIf(IsDBNull(Rd("tb1_J0165")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0165")), "0")      '    小　計　(2)
        J0166.Text = IIf(IsDBNull(Rd("tb1_J0166")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0166")), "0")      '前期調整額
        J0167.Text = IIf(IsDBNull(Rd("tb1_J0167")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0167")), "0")      '    小　計　(3)
        J0168.Text = IIf(IsDBNull(Rd("tb1_J0168")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0168")), "0")      '納付人員・小計
        J0169.Text = IIf(IsDBNull(Rd("tb1_J0169")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0169")), "0")      '    小　計　(4)
        J0171.Text = IIf(IsDBNull(Rd("tb1_J0171")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0171")), "0")      '保険料等
        J0172.Text = IIf(IsDBNull(Rd("tb1_J0172")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0172")), "0")      '保険者機能強化特別対策事業費
        J0173.Text = IIf(IsDBNull(Rd("tb1_J0173")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0173")), "0")      '  小　計　(1)
        J0175.Text = IIf(IsDBNull(Rd("tb1_J0175")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0175")), "0")      '    小　計　(2)
        J0176.Text = IIf(IsDBNull(Rd("tb1_J0176")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0176")), "0")      '   保険料等
        J0177.Text = IIf(IsDBNull(Rd("tb1_J0177")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0177")), "0")      '保険料等
        ' This line is a subtotal, yet like every value here it comes straight from the row with
        ' no recalculation.
        J0178.Text = IIf(IsDBNull(Rd("tb1_J0178")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0178")), "0")      '保険者努力支援分　小計
        J0179.Text = IIf(IsDBNull(Rd("tb1_J0179")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0179")), "0")      '   保険料等
        J0181.Text = IIf(IsDBNull(Rd("tb1_J0181")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0181")), "0")    '事務費譲出金　小計
        J0182.Text = IIf(IsDBNull(Rd("tb1_J0182")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0182")), "0")      '  保 険 料
        ' The closing numbered items 23 and 24 use the grouped whole-number format like everything
        ' since J0011.
        J0191.Text = IIf(IsDBNull(Rd("tb1_J0191")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0191")), "0")                                 '23
        J0192.Text = IIf(IsDBNull(Rd("tb1_J0192")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0192")), "0")                                 '24
        ' The last display column returns to the eight-decimal format used for J0001. For example,
        ' 0.5 becomes "0.50000000". A null here still shows as a plain "0" rather than
        ' "0.00000000".
        J0193.Text = IIf(IsDBNull(Rd("tb1_J0193")) = False, String.Format("{0:###0.00000000}", Rd("tb1_J0193")), "0")                                      '25

        '更新チェック用ファイルセット,セッション変数格納
        gupdchk(0) = ""
        ' Slot 1 gets the raw tb1_UPDCHK value with no formatting, so it keeps the stored form
        ' rather than a display string. Slot 0 is set to an empty string just before.
        gupdchk(1) = Rd("tb1_UPDCHK")
        ' Session state keeps the array under the key "UpdChk" for later requests in the same user
        ' session. Any code that reads it back must use this key and the same two-slot layout. The
        ' store happens only after every display column has been read, so if an earlier column
        ' read throws, the existing session entry is left unchanged.
        Session("UpdChk") = gupdchk

        ' True is the only value this method returns. A reader that is not on a row, or a missing
        ' column, raises an exception instead, so the result never signals failure.
        Return True
    End Function

End Class
