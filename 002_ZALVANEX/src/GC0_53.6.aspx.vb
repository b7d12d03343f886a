' Copies one row of an ODBC result into the page's text controls, so the screen shows the stored
' counts and messages. Numeric columns become thousands-grouped text, or "0" when the column is
' null. Three message columns become plain text, or empty when null. Last, it saves five
' update-check values, one for each column prefix tb1 to tb5, in a field array and puts that array
' in session state. The reader must already be positioned on a row, and every column name used
' here must exist in that row.
Imports System.Data.Odbc

Partial Public Class GC0画53
    Inherits System.Web.UI.Page

    '======================================================================================
    '   ■帳票オブジェクトをコントロールにセット
    '======================================================================================
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean
        ' Each numeric control follows the same pattern: IsDBNull decides between a formatted
        ' value and the literal "0". The format has no decimal placeholders, so fractions are
        ' rounded to whole numbers, and the final 0 placeholder forces at least one digit. Traced:
        ' 1234567 gives "1,234,567", 12.6 gives "13", 0 gives "0", and -1500 gives "-1,500". The
        ' group separator comes from the current culture.
        C075.Text = IIf(IsDBNull(Rd("tb1_G0C075")) = False, String.Format("{0:###,###,##0}", Rd("tb1_G0C075")), "0") '75全員
        ' This pattern has more # placeholders than the line above, but a custom numeric format
        ' still prints every integer digit. So 12345678901 becomes "12,345,678,901" under either
        ' pattern, and the two patterns produce identical text for any whole number. Rows
        ' alternate between them in groups of three without any effect on the output.
        C076.Text = IIf(IsDBNull(Rd("tb1_G0C076")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0C076")), "0") '76全員
        C077.Text = IIf(IsDBNull(Rd("tb1_G0C077")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0C077")), "0") '77全員
        C078.Text = IIf(IsDBNull(Rd("tb1_G0C078")) = False, String.Format("{0:###,###,##0}", Rd("tb1_G0C078")), "0") '78全員
        C079.Text = IIf(IsDBNull(Rd("tb1_G0C079")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0C079")), "0") '79全員
        C080.Text = IIf(IsDBNull(Rd("tb1_G0C080")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0C080")), "0") '80全員
        C081.Text = IIf(IsDBNull(Rd("tb1_G0C081")) = False, String.Format("{0:###,###,##0}", Rd("tb1_G0C081")), "0") '81全員
        C082.Text = IIf(IsDBNull(Rd("tb1_G0C082")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0C082")), "0") '82全員
        C083.Text = IIf(IsDBNull(Rd("tb1_G0C083")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0C083")), "0") '83全員
        C084.Text = IIf(IsDBNull(Rd("tb1_G0C084")) = False, String.Format("{0:###,###,##0}", Rd("tb1_G0C084")), "0") '84全員
        C085.Text = IIf(IsDBNull(Rd("tb1_G0C085")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0C085")), "0") '85全員
        C086.Text = IIf(IsDBNull(Rd("tb1_G0C086")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0C086")), "0") '86全員
        C087.Text = IIf(IsDBNull(Rd("tb1_G0C087")) = False, String.Format("{0:###,###,##0}", Rd("tb1_G0C087")), "0") '87全員
        C088.Text = IIf(IsDBNull(Rd("tb1_G0C088")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0C088")), "0") '88全員
        C089.Text = IIf(IsDBNull(Rd("tb1_G0C089")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0C089")), "0") '89全員

        ' These controls are also filled from tb1 columns, like C075 to C089 above. Each
        ' assignment reads its own column and writes its own control. The order of the blocks
        ' therefore has no effect on the result, and lines can be regrouped or moved without
        ' changing the page.
        C107.Text = IIf(IsDBNull(Rd("tb1_G0C107")) = False, String.Format("{0:###,###,##0}", Rd("tb1_G0C107")), "0") '107全員
        C108.Text = IIf(IsDBNull(Rd("tb1_G0C108")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0C108")), "0") '108全員
        C109.Text = IIf(IsDBNull(Rd("tb1_G0C109")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0C109")), "0") '109全員
        C110.Text = IIf(IsDBNull(Rd("tb1_G0C110")) = False, String.Format("{0:###,###,##0}", Rd("tb1_G0C110")), "0") '110全員
        C111.Text = IIf(IsDBNull(Rd("tb1_G0C111")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0C111")), "0") '111全員
        C112.Text = IIf(IsDBNull(Rd("tb1_G0C112")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0C112")), "0") '112全員

        ' C090 to C092 are set after C107 to C112 even though their numbers are lower. Nothing
        ' depends on this order, because no assignment reads a value another one wrote.
        C090.Text = IIf(IsDBNull(Rd("tb1_G0C090")) = False, String.Format("{0:###,###,##0}", Rd("tb1_G0C090")), "0") '90全員
        C091.Text = IIf(IsDBNull(Rd("tb1_G0C091")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0C091")), "0") '91全員
        C092.Text = IIf(IsDBNull(Rd("tb1_G0C092")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0C092")), "0") '92全員

        ' The tb5 columns start here, in blocks of six controls. Each control takes the column
        ' with the same three-digit number, so C603 reads tb5_G0C603. The leading numbers in the
        ' trailing comments do not follow that numbering, so match controls to columns by the
        ' control name.
        C603.Text = IIf(IsDBNull(Rd("tb5_G0C603")) = False, String.Format("{0:###,###,##0}", Rd("tb5_G0C603")), "0") '3960要記録一時保護
        C604.Text = IIf(IsDBNull(Rd("tb5_G0C604")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_G0C604")), "0") '4025要記録短期入所生活介護
        C605.Text = IIf(IsDBNull(Rd("tb5_G0C605")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_G0C605")), "0") '4026要記録認知症対応型通所介護
        C606.Text = IIf(IsDBNull(Rd("tb5_G0C606")) = False, String.Format("{0:###,###,##0}", Rd("tb5_G0C606")), "0") '4027要記録小規模多機能型居宅介護
        C607.Text = IIf(IsDBNull(Rd("tb5_G0C607")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_G0C607")), "0") '4028要記録看護小規模多機能型居宅介護
        C608.Text = IIf(IsDBNull(Rd("tb5_G0C608")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_G0C608")), "0") '4029要記録認知症対応型共同生活介護


        ' This is the second block of six tb5 columns, C609 to C614. It uses the same null-to-"0"
        ' rule and the same two alternating format patterns as the block above.
        C609.Text = IIf(IsDBNull(Rd("tb5_G0C609")) = False, String.Format("{0:###,###,##0}", Rd("tb5_G0C609")), "0") '3990要記録一時保護
        C610.Text = IIf(IsDBNull(Rd("tb5_G0C610")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_G0C610")), "0") '4055要記録短期入所生活介護
        C611.Text = IIf(IsDBNull(Rd("tb5_G0C611")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_G0C611")), "0") '4056要記録認知症対応型通所介護
        C612.Text = IIf(IsDBNull(Rd("tb5_G0C612")) = False, String.Format("{0:###,###,##0}", Rd("tb5_G0C612")), "0") '4057要記録小規模多機能型居宅介護
        C613.Text = IIf(IsDBNull(Rd("tb5_G0C613")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_G0C613")), "0") '4058要記録看護小規模多機能型居宅介護
        C614.Text = IIf(IsDBNull(Rd("tb5_G0C614")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_G0C614")), "0") '4059要記録認知症対応型共同生活介護


        ' This is the third block of six tb5 columns, C615 to C620. Its ordering by the trailing
        ' labels matches the previous two blocks: a first entry, then five service-type entries.
        C615.Text = IIf(IsDBNull(Rd("tb5_G0C615")) = False, String.Format("{0:###,###,##0}", Rd("tb5_G0C615")), "0") '4020要緊急一時保護
        C616.Text = IIf(IsDBNull(Rd("tb5_G0C616")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_G0C616")), "0") '4085要緊急短期入所生活介護
        C617.Text = IIf(IsDBNull(Rd("tb5_G0C617")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_G0C617")), "0") '4086要緊急認知症対応型通所介護
        C618.Text = IIf(IsDBNull(Rd("tb5_G0C618")) = False, String.Format("{0:###,###,##0}", Rd("tb5_G0C618")), "0") '4087要緊急小規模多機能型居宅介護
        C619.Text = IIf(IsDBNull(Rd("tb5_G0C619")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_G0C619")), "0") '4088要緊急看護小規模多機能型居宅介護
        C620.Text = IIf(IsDBNull(Rd("tb5_G0C620")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_G0C620")), "0") '4089要緊急認知症対応型共同生活介護

        ' This is the fourth and last tb5 block, C621 to C626. After it, the tb5 prefix is not
        ' read again until its update-check value is stored further down.
        C621.Text = IIf(IsDBNull(Rd("tb5_G0C621")) = False, String.Format("{0:###,###,##0}", Rd("tb5_G0C621")), "0") '4050要一時保護
        C622.Text = IIf(IsDBNull(Rd("tb5_G0C622")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_G0C622")), "0") '4115要短期入所生活介護
        C623.Text = IIf(IsDBNull(Rd("tb5_G0C623")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_G0C623")), "0") '4116要認知症対応型通所介護
        C624.Text = IIf(IsDBNull(Rd("tb5_G0C624")) = False, String.Format("{0:###,###,##0}", Rd("tb5_G0C624")), "0") '4117要小規模多機能型居宅介護
        C625.Text = IIf(IsDBNull(Rd("tb5_G0C625")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_G0C625")), "0") '4118要看護小規模多機能型居宅介護
        C626.Text = IIf(IsDBNull(Rd("tb5_G0C626")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_G0C626")), "0") '4119要認知症対応型共同生活介護

        ' The tb2 columns run from C438 to C461 here, which is twenty-four controls in consecutive
        ' order. Each control reads the tb2 column carrying its own number.
        C438.Text = IIf(IsDBNull(Rd("tb2_G0C438")) = False, String.Format("{0:###,###,##0}", Rd("tb2_G0C438")), "0") '438全員
        C439.Text = IIf(IsDBNull(Rd("tb2_G0C439")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0C439")), "0") '439全員
        C440.Text = IIf(IsDBNull(Rd("tb2_G0C440")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0C440")), "0") '440全員
        C441.Text = IIf(IsDBNull(Rd("tb2_G0C441")) = False, String.Format("{0:###,###,##0}", Rd("tb2_G0C441")), "0") '441全員
        C442.Text = IIf(IsDBNull(Rd("tb2_G0C442")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0C442")), "0") '442全員
        C443.Text = IIf(IsDBNull(Rd("tb2_G0C443")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0C443")), "0") '443全員
        C444.Text = IIf(IsDBNull(Rd("tb2_G0C444")) = False, String.Format("{0:###,###,##0}", Rd("tb2_G0C444")), "0") '444全員
        C445.Text = IIf(IsDBNull(Rd("tb2_G0C445")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0C445")), "0") '445全員
        C446.Text = IIf(IsDBNull(Rd("tb2_G0C446")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0C446")), "0") '446全員
        C447.Text = IIf(IsDBNull(Rd("tb2_G0C447")) = False, String.Format("{0:###,###,##0}", Rd("tb2_G0C447")), "0") '447全員
        C448.Text = IIf(IsDBNull(Rd("tb2_G0C448")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0C448")), "0") '448全員
        C449.Text = IIf(IsDBNull(Rd("tb2_G0C449")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0C449")), "0") '449全員
        C450.Text = IIf(IsDBNull(Rd("tb2_G0C450")) = False, String.Format("{0:###,###,##0}", Rd("tb2_G0C450")), "0") '450全員
        C451.Text = IIf(IsDBNull(Rd("tb2_G0C451")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0C451")), "0") '451全員
        C452.Text = IIf(IsDBNull(Rd("tb2_G0C452")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0C452")), "0") '452全員
        C453.Text = IIf(IsDBNull(Rd("tb2_G0C453")) = False, String.Format("{0:###,###,##0}", Rd("tb2_G0C453")), "0") '453全員
        C454.Text = IIf(IsDBNull(Rd("tb2_G0C454")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0C454")), "0") '454全員
        C455.Text = IIf(IsDBNull(Rd("tb2_G0C455")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0C455")), "0") '455全員
        C456.Text = IIf(IsDBNull(Rd("tb2_G0C456")) = False, String.Format("{0:###,###,##0}", Rd("tb2_G0C456")), "0") '456全員
        C457.Text = IIf(IsDBNull(Rd("tb2_G0C457")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0C457")), "0") '457全員
        C458.Text = IIf(IsDBNull(Rd("tb2_G0C458")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0C458")), "0") '458全員
        C459.Text = IIf(IsDBNull(Rd("tb2_G0C459")) = False, String.Format("{0:###,###,##0}", Rd("tb2_G0C459")), "0") '459全員
        C460.Text = IIf(IsDBNull(Rd("tb2_G0C460")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0C460")), "0") '460全員
        C461.Text = IIf(IsDBNull(Rd("tb2_G0C461")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0C461")), "0") '461全員
        ' The column prefix switches from tb2 to tb3 while the control numbers keep counting up
        ' from C461. The control number still always equals the column suffix. The numbers in the
        ' trailing comments run on a different sequence and should not be used to find the column.
        C462.Text = IIf(IsDBNull(Rd("tb3_G0C462")) = False, String.Format("{0:###,###,##0}", Rd("tb3_G0C462")), "0") '471全員
        C463.Text = IIf(IsDBNull(Rd("tb3_G0C463")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_G0C463")), "0") '472全員
        C464.Text = IIf(IsDBNull(Rd("tb3_G0C464")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_G0C464")), "0") '473全員
        C465.Text = IIf(IsDBNull(Rd("tb3_G0C465")) = False, String.Format("{0:###,###,##0}", Rd("tb3_G0C465")), "0") '474全員
        C466.Text = IIf(IsDBNull(Rd("tb3_G0C466")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_G0C466")), "0") '475全員
        C467.Text = IIf(IsDBNull(Rd("tb3_G0C467")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_G0C467")), "0") '476全員
        C468.Text = IIf(IsDBNull(Rd("tb3_G0C468")) = False, String.Format("{0:###,###,##0}", Rd("tb3_G0C468")), "0") '477全員
        C469.Text = IIf(IsDBNull(Rd("tb3_G0C469")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_G0C469")), "0") '478全員
        C470.Text = IIf(IsDBNull(Rd("tb3_G0C470")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_G0C470")), "0") '479全員
        C471.Text = IIf(IsDBNull(Rd("tb3_G0C471")) = False, String.Format("{0:###,###,##0}", Rd("tb3_G0C471")), "0") '481全員
        C472.Text = IIf(IsDBNull(Rd("tb3_G0C472")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_G0C472")), "0") '482全員
        C473.Text = IIf(IsDBNull(Rd("tb3_G0C473")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_G0C473")), "0") '483全員
        C474.Text = IIf(IsDBNull(Rd("tb3_G0C474")) = False, String.Format("{0:###,###,##0}", Rd("tb3_G0C474")), "0") '484全員
        C475.Text = IIf(IsDBNull(Rd("tb3_G0C475")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_G0C475")), "0") '485全員
        C476.Text = IIf(IsDBNull(Rd("tb3_G0C476")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_G0C476")), "0") '486全員
        C477.Text = IIf(IsDBNull(Rd("tb3_G0C477")) = False, String.Format("{0:###,###,##0}", Rd("tb3_G0C477")), "0") '487全員
        C478.Text = IIf(IsDBNull(Rd("tb3_G0C478")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_G0C478")), "0") '488全員
        C479.Text = IIf(IsDBNull(Rd("tb3_G0C479")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_G0C479")), "0") '489全員
        C480.Text = IIf(IsDBNull(Rd("tb3_G0C480")) = False, String.Format("{0:###,###,##0}", Rd("tb3_G0C480")), "0") '490全員
        C481.Text = IIf(IsDBNull(Rd("tb3_G0C481")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_G0C481")), "0") '491全員
        C482.Text = IIf(IsDBNull(Rd("tb3_G0C482")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_G0C482")), "0") '492全員
        C483.Text = IIf(IsDBNull(Rd("tb3_G0C483")) = False, String.Format("{0:###,###,##0}", Rd("tb3_G0C483")), "0") '493全員
        C484.Text = IIf(IsDBNull(Rd("tb3_G0C484")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_G0C484")), "0") '494全員
        C485.Text = IIf(IsDBNull(Rd("tb3_G0C485")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_G0C485")), "0") '495全員
        ' The tb4 columns fill C486 to C509, again one control per identically numbered column.
        ' Adding a control here needs a matching tb4 column in the row, or the reader's name
        ' lookup throws.
        C486.Text = IIf(IsDBNull(Rd("tb4_G0C486")) = False, String.Format("{0:###,###,##0}", Rd("tb4_G0C486")), "0") '514全員
        C487.Text = IIf(IsDBNull(Rd("tb4_G0C487")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_G0C487")), "0") '515全員
        C488.Text = IIf(IsDBNull(Rd("tb4_G0C488")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_G0C488")), "0") '516全員
        C489.Text = IIf(IsDBNull(Rd("tb4_G0C489")) = False, String.Format("{0:###,###,##0}", Rd("tb4_G0C489")), "0") '517全員
        C490.Text = IIf(IsDBNull(Rd("tb4_G0C490")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_G0C490")), "0") '518全員
        C491.Text = IIf(IsDBNull(Rd("tb4_G0C491")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_G0C491")), "0") '519全員
        C492.Text = IIf(IsDBNull(Rd("tb4_G0C492")) = False, String.Format("{0:###,###,##0}", Rd("tb4_G0C492")), "0") '520全員
        C493.Text = IIf(IsDBNull(Rd("tb4_G0C493")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_G0C493")), "0") '521全員
        C494.Text = IIf(IsDBNull(Rd("tb4_G0C494")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_G0C494")), "0") '522全員
        C495.Text = IIf(IsDBNull(Rd("tb4_G0C495")) = False, String.Format("{0:###,###,##0}", Rd("tb4_G0C495")), "0") '523全員
        C496.Text = IIf(IsDBNull(Rd("tb4_G0C496")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_G0C496")), "0") '524全員
        C497.Text = IIf(IsDBNull(Rd("tb4_G0C497")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_G0C497")), "0") '525全員
        C498.Text = IIf(IsDBNull(Rd("tb4_G0C498")) = False, String.Format("{0:###,###,##0}", Rd("tb4_G0C498")), "0") '526全員
        C499.Text = IIf(IsDBNull(Rd("tb4_G0C499")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_G0C499")), "0") '527全員
        C500.Text = IIf(IsDBNull(Rd("tb4_G0C500")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_G0C500")), "0") '528全員
        C501.Text = IIf(IsDBNull(Rd("tb4_G0C501")) = False, String.Format("{0:###,###,##0}", Rd("tb4_G0C501")), "0") '529全員
        C502.Text = IIf(IsDBNull(Rd("tb4_G0C502")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_G0C502")), "0") '530全員
        C503.Text = IIf(IsDBNull(Rd("tb4_G0C503")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_G0C503")), "0") '531全員
        C504.Text = IIf(IsDBNull(Rd("tb4_G0C504")) = False, String.Format("{0:###,###,##0}", Rd("tb4_G0C504")), "0") '532全員
        C505.Text = IIf(IsDBNull(Rd("tb4_G0C505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_G0C505")), "0") '533全員
        C506.Text = IIf(IsDBNull(Rd("tb4_G0C506")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_G0C506")), "0") '534全員
        C507.Text = IIf(IsDBNull(Rd("tb4_G0C507")) = False, String.Format("{0:###,###,##0}", Rd("tb4_G0C507")), "0") '535全員
        C508.Text = IIf(IsDBNull(Rd("tb4_G0C508")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_G0C508")), "0") '536全員
        ' This is the last numeric control. Every numeric control in this method shows "0" rather
        ' than blank when its column is null, so an empty database value and a stored zero look
        ' the same on screen.
        C509.Text = IIf(IsDBNull(Rd("tb4_G0C509")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_G0C509")), "0") '537全員

        ' The message columns are not formatted. IIf returns Object, and that value is converted
        ' implicitly to the String that Text expects. A null column gives an empty string rather
        ' than "0", so these fields appear blank.
        MSG301.Text = IIf(IsDBNull(Rd("tb1_MSG301")) = False, Rd("tb1_MSG301"), "") '精神・知的療養者用受入可能数
        MSG302.Text = IIf(IsDBNull(Rd("tb1_MSG302")) = False, Rd("tb1_MSG302"), "") '精神・知的療養者用受入可能数

        ' This follows the same rule as MSG301 and MSG302: null becomes an empty string, and any
        ' other value is shown as the reader returns it.
        MSG303.Text = IIf(IsDBNull(Rd("tb1_MSG303")) = False, Rd("tb1_MSG303"), "") '精神・知的療養者用受入可能数

        'UpdatePanelで更新された場合の条件に使用(更新前のデータを保持)
        gupdchk(0) = "" 'VIEWSTATE用
        ' Indexes 1 to 5 match the prefixes tb1 to tb5, one per source. Any code that reads the
        ' session array later must use the same index for the same prefix. Unlike the controls
        ' above, these values are read without an IsDBNull check.
        gupdchk(1) = Rd("tb1_UPDCHK") 'リピーター1
        gupdchk(2) = Rd("tb2_UPDCHK") 'リピーター2
        gupdchk(3) = Rd("tb3_UPDCHK") 'リピーター3
        gupdchk(4) = Rd("tb4_UPDCHK") 'リピーター4
        gupdchk(5) = Rd("tb5_UPDCHK") 'リピーター5
        ' The array goes into session only after all five entries and entry 0 are set, so a later
        ' request always sees values from this same row. The session key "UpdChk" is the name
        ' other requests use to find it.
        Session("UpdChk") = gupdchk

        ' The method always returns True. A missing column name makes the reader's indexer throw
        ' IndexOutOfRangeException, and a reader not positioned on a row throws before this line.
        ' Callers learn of failures through exceptions, not through the return value.
        Return True
    End Function

End Class
