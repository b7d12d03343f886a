' Copies one database row into the controls of this tax-form page. Gamen_Set takes an
' OdbcDataReader already positioned on a row whose columns carry the prefixes tb1_ and tb2_, and
' writes each column into the control with the same code after the prefix. Numeric columns are
' shown with digit grouping or fixed decimals and fall back to "0" when null, while text columns
' fall back to an empty string. Two date columns are also rebuilt into year–month–day labels
' through cm.CreateItemStringWithYear, with a blank template when null. Finally the two UPDCHK
' values are placed in the gupdchk array, and that array is stored in Session("UpdChk").
Imports System.Data.Odbc
Partial Public Class J06002画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' 画面セット
    ''' </summary>
    ''' <param name="Rd">データリーダー</param>
    Private Function Gamen_Set(Rd As OdbcDataReader) As Boolean
        ' Every field uses the same pattern: IIf returns the formatted value when the column is
        ' not DBNull and the fallback otherwise. IIf is an ordinary function, so both arguments
        ' are evaluated before the choice is made; String.Format therefore runs even on a null
        ' column, and its result is simply discarded. The reader must already be on a row (Read
        ' returned True), because Rd(name) reads the current row, and a column name absent from
        ' the query raises an exception rather than taking the fallback.
        J0011.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")       ' 住宅新築特別控除額(居住用)（特定増改築等）
        ' Text-style column: the value goes to the control unformatted, and null gives an empty
        ' string instead of "0". The same column is read again further down to build the
        ' year–month–day text for Label2003, so this control shows the stored value as it is.
        J0012.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, Rd("tb1_J0012"), "")                                             ' 住宅取得等資金に係る贈与税の額の計算書の××1欄の日付
        ' The pattern ###,###,###,##0 rounds to a whole number, inserts the current culture's
        ' group separator and always shows at least one digit: 1234567 gives "1,234,567", 1234.6
        ' gives "1,235", 0 gives "0" and -1500 gives "-1,500".
        J0015.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")       ' 住宅新築特別控除額(居住用)（新築取得）
        ' Raw text like J0012, with an empty string for null; the same column is also turned into
        ' the year–month–day text for Label2004 below.
        J0019.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, Rd("tb1_J0019"), "") ' 住宅取得等資金に係る贈与税の額の計算書の××1欄の日付
        J0022.Text = IIf(IsDBNull(Rd("tb1_J0022")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0022")), "0")       ' 住宅新築特別控除額(非居住用)
        J1212.Text = IIf(IsDBNull(Rd("tb1_J1212")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J1212")), "0")       ' 配偶者居住権控除額
        J1217.Text = IIf(IsDBNull(Rd("tb1_J1217")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J1217")), "0")       ' 課税標準額
        J1218.Text = IIf(IsDBNull(Rd("tb1_J1218")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J1218")), "0")       ' 算出税額
        J2021.Text = IIf(IsDBNull(Rd("tb1_J2021")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2021")), "0")       ' 住宅取得資金に係る税額控除額
        J2031.Text = IIf(IsDBNull(Rd("tb1_J2031")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2031")), "0")       ' 納付税額
        ' J204001 to J204509 form nine rows with the same seven columns. The last two digits, 01
        ' to 09, select the row, and the digit before them selects the column: 0 text, 1 count, 2
        ' total price, 7 target amount, 8 and 5 deduction amounts, 4 ratio. A tenth row would need
        ' seven more lines with suffix 10, plus matching tb1_ columns and controls.
        J204001.Text = IIf(IsDBNull(Rd("tb1_J204001")) = False, Rd("tb1_J204001"), "")                                       ' フリガナ
        J204101.Text = IIf(IsDBNull(Rd("tb1_J204101")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204101")), "0") ' 　適用数
        J204201.Text = IIf(IsDBNull(Rd("tb1_J204201")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204201")), "0") ' 　取得価額の合計額
        J204701.Text = IIf(IsDBNull(Rd("tb1_J204701")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204701")), "0") ' 　控除対象額
        J204801.Text = IIf(IsDBNull(Rd("tb1_J204801")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204801")), "0") ' 　控除額
        ' The pattern ##0.0000 always gives four decimals with no grouping: 0.5 gives "0.5000" and
        ' 12.345678 gives "12.3457". A null column gives "0" rather than "0.0000", so an empty
        ' ratio and a zero ratio look different on screen.
        J204401.Text = IIf(IsDBNull(Rd("tb1_J204401")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204401")), "0")        ' 　控除割合
        J204501.Text = IIf(IsDBNull(Rd("tb1_J204501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204501")), "0") ' 　控除額
        ' Second row of the same seven-column layout; only the suffix changes, here 02.
        J204002.Text = IIf(IsDBNull(Rd("tb1_J204002")) = False, Rd("tb1_J204002"), "")                                       ' フリガナ
        J204102.Text = IIf(IsDBNull(Rd("tb1_J204102")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204102")), "0") ' 　適用数
        J204202.Text = IIf(IsDBNull(Rd("tb1_J204202")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204202")), "0") ' 　取得価額の合計額
        J204702.Text = IIf(IsDBNull(Rd("tb1_J204702")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204702")), "0") ' 　控除対象額
        J204802.Text = IIf(IsDBNull(Rd("tb1_J204802")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204802")), "0") ' 　控除額
        J204402.Text = IIf(IsDBNull(Rd("tb1_J204402")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204402")), "0")        ' 　控除割合
        J204502.Text = IIf(IsDBNull(Rd("tb1_J204502")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204502")), "0") ' 　控除額
        J204003.Text = IIf(IsDBNull(Rd("tb1_J204003")) = False, Rd("tb1_J204003"), "")                                       ' フリガナ
        J204103.Text = IIf(IsDBNull(Rd("tb1_J204103")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204103")), "0") ' 　適用数
        J204203.Text = IIf(IsDBNull(Rd("tb1_J204203")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204203")), "0") ' 　取得価額の合計額
        J204703.Text = IIf(IsDBNull(Rd("tb1_J204703")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204703")), "0") ' 　控除対象額
        J204803.Text = IIf(IsDBNull(Rd("tb1_J204803")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204803")), "0") ' 　控除額
        J204403.Text = IIf(IsDBNull(Rd("tb1_J204403")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204403")), "0")        ' 　控除割合
        J204503.Text = IIf(IsDBNull(Rd("tb1_J204503")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204503")), "0") ' 　控除額
        J204004.Text = IIf(IsDBNull(Rd("tb1_J204004")) = False, Rd("tb1_J204004"), "")                                       ' フリガナ
        J204104.Text = IIf(IsDBNull(Rd("tb1_J204104")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204104")), "0") ' 　適用数
        J204204.Text = IIf(IsDBNull(Rd("tb1_J204204")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204204")), "0") ' 　取得価額の合計額
        J204704.Text = IIf(IsDBNull(Rd("tb1_J204704")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204704")), "0") ' 　控除対象額
        J204804.Text = IIf(IsDBNull(Rd("tb1_J204804")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204804")), "0") ' 　控除額
        J204404.Text = IIf(IsDBNull(Rd("tb1_J204404")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204404")), "0")        ' 　控除割合
        J204504.Text = IIf(IsDBNull(Rd("tb1_J204504")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204504")), "0") ' 　控除額
        J204005.Text = IIf(IsDBNull(Rd("tb1_J204005")) = False, Rd("tb1_J204005"), "")                                       ' フリガナ
        J204105.Text = IIf(IsDBNull(Rd("tb1_J204105")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204105")), "0") ' 　適用数
        J204205.Text = IIf(IsDBNull(Rd("tb1_J204205")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204205")), "0") ' 　取得価額の合計額
        J204705.Text = IIf(IsDBNull(Rd("tb1_J204705")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204705")), "0") ' 　控除対象額
        J204805.Text = IIf(IsDBNull(Rd("tb1_J204805")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204805")), "0") ' 　控除額
        J204405.Text = IIf(IsDBNull(Rd("tb1_J204405")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204405")), "0")        ' 　控除割合
        J204505.Text = IIf(IsDBNull(Rd("tb1_J204505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204505")), "0") ' 　控除額
        J204006.Text = IIf(IsDBNull(Rd("tb1_J204006")) = False, Rd("tb1_J204006"), "")                                       ' フリガナ
        J204106.Text = IIf(IsDBNull(Rd("tb1_J204106")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204106")), "0") ' 　適用数
        J204206.Text = IIf(IsDBNull(Rd("tb1_J204206")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204206")), "0") ' 　取得価額の合計額
        J204706.Text = IIf(IsDBNull(Rd("tb1_J204706")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204706")), "0") ' 　控除対象額
        J204806.Text = IIf(IsDBNull(Rd("tb1_J204806")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204806")), "0") ' 　控除額
        J204406.Text = IIf(IsDBNull(Rd("tb1_J204406")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204406")), "0")        ' 　控除割合
        J204506.Text = IIf(IsDBNull(Rd("tb1_J204506")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204506")), "0") ' 　控除額
        J204007.Text = IIf(IsDBNull(Rd("tb1_J204007")) = False, Rd("tb1_J204007"), "")                                       ' フリガナ
        J204107.Text = IIf(IsDBNull(Rd("tb1_J204107")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204107")), "0") ' 　適用数
        J204207.Text = IIf(IsDBNull(Rd("tb1_J204207")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204207")), "0") ' 　取得価額の合計額
        J204707.Text = IIf(IsDBNull(Rd("tb1_J204707")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204707")), "0") ' 　控除対象額
        J204807.Text = IIf(IsDBNull(Rd("tb1_J204807")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204807")), "0") ' 　控除額
        J204407.Text = IIf(IsDBNull(Rd("tb1_J204407")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204407")), "0")        ' 　控除割合
        J204507.Text = IIf(IsDBNull(Rd("tb1_J204507")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204507")), "0") ' 　控除額
        J204008.Text = IIf(IsDBNull(Rd("tb1_J204008")) = False, Rd("tb1_J204008"), "")                                       ' フリガナ
        J204108.Text = IIf(IsDBNull(Rd("tb1_J204108")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204108")), "0") ' 　適用数
        J204208.Text = IIf(IsDBNull(Rd("tb1_J204208")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204208")), "0") ' 　取得価額の合計額
        J204708.Text = IIf(IsDBNull(Rd("tb1_J204708")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204708")), "0") ' 　控除対象額
        J204808.Text = IIf(IsDBNull(Rd("tb1_J204808")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204808")), "0") ' 　控除額
        J204408.Text = IIf(IsDBNull(Rd("tb1_J204408")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204408")), "0")        ' 　控除割合
        J204508.Text = IIf(IsDBNull(Rd("tb1_J204508")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204508")), "0") ' 　控除額
        J204009.Text = IIf(IsDBNull(Rd("tb1_J204009")) = False, Rd("tb1_J204009"), "")                                       ' フリガナ
        J204109.Text = IIf(IsDBNull(Rd("tb1_J204109")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204109")), "0") ' 　適用数
        J204209.Text = IIf(IsDBNull(Rd("tb1_J204209")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204209")), "0") ' 　取得価額の合計額
        J204709.Text = IIf(IsDBNull(Rd("tb1_J204709")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204709")), "0") ' 　控除対象額
        J204809.Text = IIf(IsDBNull(Rd("tb1_J204809")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204809")), "0") ' 　控除額
        J204409.Text = IIf(IsDBNull(Rd("tb1_J204409")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204409")), "0")        ' 　控除割合
        J204509.Text = IIf(IsDBNull(Rd("tb1_J204509")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204509")), "0") ' 　控除額
        ' The J22xx totals, limit and tax amounts still come from tb1_ columns and use the same
        ' whole-number pattern, with "0" for null.
        J2201.Text = IIf(IsDBNull(Rd("tb1_J2201")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2201")), "0")       ' 　控除額の合計額
        J2202.Text = IIf(IsDBNull(Rd("tb1_J2202")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2202")), "0")       ' 　控除額(居住用)
        J2207.Text = IIf(IsDBNull(Rd("tb1_J2207")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2207")), "0")       ' 　計
        J2208.Text = IIf(IsDBNull(Rd("tb1_J2208")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2208")), "0")       ' 　控除額(非居住用)
        J2205.Text = IIf(IsDBNull(Rd("tb1_J2205")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2205")), "0")       ' 　限 度 額
        J2211.Text = IIf(IsDBNull(Rd("tb1_J2211")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2211")), "0")       ' 　課税標準額
        J2212.Text = IIf(IsDBNull(Rd("tb1_J2212")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2212")), "0")       ' 　算出税額
        J2217.Text = IIf(IsDBNull(Rd("tb1_J2217")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2217")), "0")       ' 　住宅取得資金に係る税額控除額
        J2218.Text = IIf(IsDBNull(Rd("tb1_J2218")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2218")), "0")       ' 　納付税額
        J2215.Text = IIf(IsDBNull(Rd("tb1_J2215")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2215")), "0")       ' 住宅新築の住宅取得資金に係る税額控除額
        J2221.Text = IIf(IsDBNull(Rd("tb1_J2221")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2221")), "0")       ' 納　付　税　額　計
        ' From here on the values come from tb2_ columns. The control codes switch to J3xxx, J4xxx
        ' and J5xxx, except for J2191 further down.
        J3021.Text = IIf(IsDBNull(Rd("tb2_J3021")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3021")), "0")       ' 贈与額(居住用)（特定増改築等）
        J3031.Text = IIf(IsDBNull(Rd("tb2_J3031")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3031")), "0")       ' 贈与額(居住用) (新築取得)
        ' J304001 to J304509 repeat the nine-row, seven-column layout of the J204 block, reading
        ' tb2_J304xNN instead of tb1_J204xNN, with the same formats and null fallbacks for each
        ' column.
        J304001.Text = IIf(IsDBNull(Rd("tb2_J304001")) = False, Rd("tb2_J304001"), "")                                       ' フリガナ
        J304101.Text = IIf(IsDBNull(Rd("tb2_J304101")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304101")), "0") ' 　適用数
        J304201.Text = IIf(IsDBNull(Rd("tb2_J304201")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304201")), "0") ' 　取得価額の合計額
        J304701.Text = IIf(IsDBNull(Rd("tb2_J304701")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304701")), "0") ' 　控除対象額
        J304801.Text = IIf(IsDBNull(Rd("tb2_J304801")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304801")), "0") ' 　控除額
        J304401.Text = IIf(IsDBNull(Rd("tb2_J304401")) = False, String.Format("{0:##0.0000}", Rd("tb2_J304401")), "0")        ' 　控除割合
        J304501.Text = IIf(IsDBNull(Rd("tb2_J304501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304501")), "0") ' 　控除額
        J304002.Text = IIf(IsDBNull(Rd("tb2_J304002")) = False, Rd("tb2_J304002"), "")                                       ' フリガナ
        J304102.Text = IIf(IsDBNull(Rd("tb2_J304102")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304102")), "0") ' 　適用数
        J304202.Text = IIf(IsDBNull(Rd("tb2_J304202")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304202")), "0") ' 　取得価額の合計額
        J304702.Text = IIf(IsDBNull(Rd("tb2_J304702")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304702")), "0") ' 　控除対象額
        J304802.Text = IIf(IsDBNull(Rd("tb2_J304802")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304802")), "0") ' 　控除額
        J304402.Text = IIf(IsDBNull(Rd("tb2_J304402")) = False, String.Format("{0:##0.0000}", Rd("tb2_J304402")), "0")        ' 　控除割合
        J304502.Text = IIf(IsDBNull(Rd("tb2_J304502")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304502")), "0") ' 　控除額
        J304003.Text = IIf(IsDBNull(Rd("tb2_J304003")) = False, Rd("tb2_J304003"), "")                                       ' フリガナ
        J304103.Text = IIf(IsDBNull(Rd("tb2_J304103")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304103")), "0") ' 　適用数
        J304203.Text = IIf(IsDBNull(Rd("tb2_J304203")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304203")), "0") ' 　取得価額の合計額
        J304703.Text = IIf(IsDBNull(Rd("tb2_J304703")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304703")), "0") ' 　控除対象額
        J304803.Text = IIf(IsDBNull(Rd("tb2_J304803")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304803")), "0") ' 　控除額
        J304403.Text = IIf(IsDBNull(Rd("tb2_J304403")) = False, String.Format("{0:##0.0000}", Rd("tb2_J304403")), "0")        ' 　控除割合
        J304503.Text = IIf(IsDBNull(Rd("tb2_J304503")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304503")), "0") ' 　控除額
        J304004.Text = IIf(IsDBNull(Rd("tb2_J304004")) = False, Rd("tb2_J304004"), "")                                       ' フリガナ
        J304104.Text = IIf(IsDBNull(Rd("tb2_J304104")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304104")), "0") ' 　適用数
        J304204.Text = IIf(IsDBNull(Rd("tb2_J304204")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304204")), "0") ' 　取得価額の合計額
        J304704.Text = IIf(IsDBNull(Rd("tb2_J304704")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304704")), "0") ' 　控除対象額
        J304804.Text = IIf(IsDBNull(Rd("tb2_J304804")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304804")), "0") ' 　控除額
        J304404.Text = IIf(IsDBNull(Rd("tb2_J304404")) = False, String.Format("{0:##0.0000}", Rd("tb2_J304404")), "0")        ' 　控除割合
        J304504.Text = IIf(IsDBNull(Rd("tb2_J304504")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304504")), "0") ' 　控除額
        J304005.Text = IIf(IsDBNull(Rd("tb2_J304005")) = False, Rd("tb2_J304005"), "")                                       ' フリガナ
        J304105.Text = IIf(IsDBNull(Rd("tb2_J304105")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304105")), "0") ' 　適用数
        J304205.Text = IIf(IsDBNull(Rd("tb2_J304205")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304205")), "0") ' 　取得価額の合計額
        J304705.Text = IIf(IsDBNull(Rd("tb2_J304705")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304705")), "0") ' 　控除対象額
        J304805.Text = IIf(IsDBNull(Rd("tb2_J304805")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304805")), "0") ' 　控除額
        J304405.Text = IIf(IsDBNull(Rd("tb2_J304405")) = False, String.Format("{0:##0.0000}", Rd("tb2_J304405")), "0")        ' 　控除割合
        J304505.Text = IIf(IsDBNull(Rd("tb2_J304505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304505")), "0") ' 　控除額
        J304006.Text = IIf(IsDBNull(Rd("tb2_J304006")) = False, Rd("tb2_J304006"), "")                                       ' フリガナ
        J304106.Text = IIf(IsDBNull(Rd("tb2_J304106")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304106")), "0") ' 　適用数
        J304206.Text = IIf(IsDBNull(Rd("tb2_J304206")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304206")), "0") ' 　取得価額の合計額
        J304706.Text = IIf(IsDBNull(Rd("tb2_J304706")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304706")), "0") ' 　控除対象額
        J304806.Text = IIf(IsDBNull(Rd("tb2_J304806")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304806")), "0") ' 　控除額
        J304406.Text = IIf(IsDBNull(Rd("tb2_J304406")) = False, String.Format("{0:##0.0000}", Rd("tb2_J304406")), "0")        ' 　控除割合
        J304506.Text = IIf(IsDBNull(Rd("tb2_J304506")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304506")), "0") ' 　控除額
        J304007.Text = IIf(IsDBNull(Rd("tb2_J304007")) = False, Rd("tb2_J304007"), "")                                       ' フリガナ
        J304107.Text = IIf(IsDBNull(Rd("tb2_J304107")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304107")), "0") ' 　適用数
        J304207.Text = IIf(IsDBNull(Rd("tb2_J304207")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304207")), "0") ' 　取得価額の合計額
        J304707.Text = IIf(IsDBNull(Rd("tb2_J304707")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304707")), "0") ' 　控除対象額
        J304807.Text = IIf(IsDBNull(Rd("tb2_J304807")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304807")), "0") ' 　控除額
        J304407.Text = IIf(IsDBNull(Rd("tb2_J304407")) = False, String.Format("{0:##0.0000}", Rd("tb2_J304407")), "0")        ' 　控除割合
        J304507.Text = IIf(IsDBNull(Rd("tb2_J304507")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304507")), "0") ' 　控除額
        J304008.Text = IIf(IsDBNull(Rd("tb2_J304008")) = False, Rd("tb2_J304008"), "")                                       ' フリガナ
        J304108.Text = IIf(IsDBNull(Rd("tb2_J304108")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304108")), "0") ' 　適用数
        J304208.Text = IIf(IsDBNull(Rd("tb2_J304208")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304208")), "0") ' 　取得価額の合計額
        J304708.Text = IIf(IsDBNull(Rd("tb2_J304708")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304708")), "0") ' 　控除対象額
        J304808.Text = IIf(IsDBNull(Rd("tb2_J304808")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304808")), "0") ' 　控除額
        J304408.Text = IIf(IsDBNull(Rd("tb2_J304408")) = False, String.Format("{0:##0.0000}", Rd("tb2_J304408")), "0")        ' 　控除割合
        J304508.Text = IIf(IsDBNull(Rd("tb2_J304508")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304508")), "0") ' 　控除額
        J304009.Text = IIf(IsDBNull(Rd("tb2_J304009")) = False, Rd("tb2_J304009"), "")                                       ' フリガナ
        J304109.Text = IIf(IsDBNull(Rd("tb2_J304109")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304109")), "0") ' 　適用数
        J304209.Text = IIf(IsDBNull(Rd("tb2_J304209")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304209")), "0") ' 　取得価額の合計額
        J304709.Text = IIf(IsDBNull(Rd("tb2_J304709")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304709")), "0") ' 　控除対象額
        J304809.Text = IIf(IsDBNull(Rd("tb2_J304809")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304809")), "0") ' 　控除額
        J304409.Text = IIf(IsDBNull(Rd("tb2_J304409")) = False, String.Format("{0:##0.0000}", Rd("tb2_J304409")), "0")        ' 　控除割合
        J304509.Text = IIf(IsDBNull(Rd("tb2_J304509")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304509")), "0") ' 　控除額
        ' The J32xx totals mirror the J22xx block above, taken from the tb2_ side.
        J3201.Text = IIf(IsDBNull(Rd("tb2_J3201")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3201")), "0")       ' 　控除額の合計額
        J3202.Text = IIf(IsDBNull(Rd("tb2_J3202")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3202")), "0")       ' 　控除額(居住用)
        J3207.Text = IIf(IsDBNull(Rd("tb2_J3207")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3207")), "0")       ' 　計
        J3208.Text = IIf(IsDBNull(Rd("tb2_J3208")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3208")), "0")       ' 　控除額(非居住用)
        J3205.Text = IIf(IsDBNull(Rd("tb2_J3205")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3205")), "0")       ' 　限 度 額
        J3211.Text = IIf(IsDBNull(Rd("tb2_J3211")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3211")), "0")       ' 　課税標準額
        J3212.Text = IIf(IsDBNull(Rd("tb2_J3212")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3212")), "0")       ' 　算出税額
        J3217.Text = IIf(IsDBNull(Rd("tb2_J3217")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3217")), "0")       ' 　住宅取得資金に係る税額控除額
        J3218.Text = IIf(IsDBNull(Rd("tb2_J3218")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3218")), "0")       ' 　納付税額
        J3215.Text = IIf(IsDBNull(Rd("tb2_J3215")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3215")), "0")       ' 住宅新築の住宅取得資金に係る税額控除額
        J3221.Text = IIf(IsDBNull(Rd("tb2_J3221")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3221")), "0")       ' 納　付　税　額　計
        J4212.Text = IIf(IsDBNull(Rd("tb2_J4212")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4212")), "0")       ' 算出税額
        J4217.Text = IIf(IsDBNull(Rd("tb2_J4217")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4217")), "0")       ' 住宅取得資金に係る税額控除額
        J4218.Text = IIf(IsDBNull(Rd("tb2_J4218")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4218")), "0")       ' 納付税額
        ' J5211 to J5219 are amounts; a negative value such as the refund case keeps its minus
        ' sign under the grouping pattern, for example -2500 gives "-2,500".
        J5211.Text = IIf(IsDBNull(Rd("tb2_J5211")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J5211")), "0")       ' 算出税額
        J5212.Text = IIf(IsDBNull(Rd("tb2_J5212")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J5212")), "0")       ' 住宅取得資金に係る税額控除額
        J5217.Text = IIf(IsDBNull(Rd("tb2_J5217")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J5217")), "0")       ' 納付又は還付税額
        J5219.Text = IIf(IsDBNull(Rd("tb2_J5219")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J5219")), "0")       ' 還　付　税　額
        J5215.Text = IIf(IsDBNull(Rd("tb2_J5215")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J5215")), "0")       ' 延納税額
        ' The pattern ###0.000 gives three decimals without grouping: 3.6 gives "3.600" and 1234.5
        ' gives "1234.500". As with the ratios, null shows "0", not "0.000".
        J5213.Text = IIf(IsDBNull(Rd("tb2_J5213")) = False, String.Format("{0:###0.000}", Rd("tb2_J5213")), "0")             ' 利子税の割合
        J5218.Text = IIf(IsDBNull(Rd("tb2_J5218")) = False, String.Format("{0:###0.000}", Rd("tb2_J5218")), "0")             ' 延滞税の割合
        J5220.Text = IIf(IsDBNull(Rd("tb2_J5220")) = False, String.Format("{0:###0.000}", Rd("tb2_J5220")), "0")             ' 年 　  3.6 の割合
        ' Unlike the other J2xxx controls, J2191 is read from tb2_J2191, so it follows tb2_ column
        ' naming even though its control code starts with J2.
        J2191.Text = IIf(IsDBNull(Rd("tb2_J2191")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2191")), "0")       ' 含　　　　　　　　　　　　み　　　　　　　　　　　　　　(居住用)（特定増改築等）
        J3191.Text = IIf(IsDBNull(Rd("tb2_J3191")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3191")), "0")       ' 含　　　　　　　　　　　　み　　　　　　　　　　　　　　(居住用)（新築取得）
        J5191.Text = IIf(IsDBNull(Rd("tb2_J5191")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J5191")), "0")       ' 納　　　　　　　　　　　　付　　　　　　　　　　　　　　　　　額

        '和暦変換
        Dim sWareki As String = String.Empty
        ' sWareki holds the format template and setItem holds the text destined for a label. Both
        ' are reused for the two dates below.
        Dim setItem As String = String.Empty

        ' Shown as is when a date column is null, so the label keeps the blank year–month–day
        ' layout built from full-width spaces.
        Dim sItem As String = "　　年　月　日"
        '日付変換 J0012
        setItem = sItem
        ' DateTime.Parse uses the current culture and throws FormatException if the column does
        ' not hold a recognisable date. The same value is parsed three times, and each parse
        ' yields the same result.
        If IsDBNull(Rd("tb1_J0012")) = False Then
            ' Only the inner "{0}{1}" goes through String.Format, so the leading {0} stays as a
            ' literal placeholder in the template. PadLeft(3) right-aligns the month and day:
            ' month 4, day 5 gives " 4月" and " 5日", making "{0}年  4月 5日", while month 12, day 25
            ' needs no padding and gives "{0}年 12月25日".
            sWareki = "{0}年 " & String.Format("{0}{1}", _
                                          DateTime.Parse(Rd("tb1_J0012")).ToString("M月").PadLeft(3, " "c), _
                                          DateTime.Parse(Rd("tb1_J0012")).ToString("d日").PadLeft(3, " "c))
            ' The template and the date as an eight-digit yyyyMMdd string (month 4, day 5 ends in
            ' "0405") go to cm.CreateItemStringWithYear, and its return value replaces the blank
            ' template.
            setItem = cm.CreateItemStringWithYear(sWareki, DateTime.Parse(Rd("tb1_J0012")).ToString("yyyyMMdd"))
        End If
        ' Label2003 receives either the text built above or the blank template, never a value left
        ' over from earlier.
        Label2003.Text = setItem

        '日付変換 J0019
        setItem = sItem
        ' setItem was reset to the blank template just above, so a null J0019 shows the blank
        ' layout rather than the J0012 result. sWareki is not reset, but it is rebuilt here before
        ' each use.
        If IsDBNull(Rd("tb1_J0019")) = False Then
            sWareki = "{0}年 " & String.Format("{0}{1}", _
                                          DateTime.Parse(Rd("tb1_J0019")).ToString("M月").PadLeft(3, " "c), _
                                          DateTime.Parse(Rd("tb1_J0019")).ToString("d日").PadLeft(3, " "c))
            setItem = cm.CreateItemStringWithYear(sWareki, DateTime.Parse(Rd("tb1_J0019")).ToString("yyyyMMdd"))
        End If
        ' Same result rule as Label2003, applied to J0019.
        Label2004.Text = setItem

        ' gupdchk is declared outside this method and needs at least three slots. Slot 0 is set to
        ' an empty string, and slots 1 and 2 take the tb1_ and tb2_ UPDCHK columns in that order.
        gupdchk(0) = ""
        gupdchk(1) = Rd("tb1_UPDCHK")
        gupdchk(2) = Rd("tb2_UPDCHK")
        ' Storing the array in Session makes these values readable by later requests in the same
        ' user session under the key "UpdChk", with slot 0 empty and slots 1 and 2 holding the
        ' tb1_ and tb2_ values.
        Session("UpdChk") = gupdchk

        ' True is the only value returned. Failures such as a date that cannot be parsed or a
        ' missing column surface as exceptions, not as False.
        Return True
    End Function
End Class
