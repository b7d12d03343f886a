' Copies one row of an ODBC data reader onto this page's display controls. For each control, the
' column named "tb1_" plus the control's ID is formatted as text and written to that control's
' Text, and a database null is shown as "0". Two columns use an eight-decimal fixed format; the
' rest use a grouped whole-number format. After the fill, the row's update-check value is put into
' the second slot of gupdchk, that array is stored in session state, and the method returns True.
' The caller must already have the reader positioned on a row, because every column is read
' without any check.
Imports System.Data.Odbc
Imports System.Web.UI.WebControls
Imports JBA

Partial Public Class J07031画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Fills the controls in the order written, reading each column by name from the reader's
    ''' current row. Its only return value is True; there is no False path. An error surfaces as an
    ''' exception that escapes this method, such as a column name missing from the result set or a
    ''' reader not positioned on a row. In that case the controls already set keep their new text,
    ''' the later ones keep their old text, and the session value is not updated.
    ''' </summary>
    Private Function Gamen_Set(Rd As OdbcDataReader) As Boolean

        '(100)人口・世帯
        J0001.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, String.Format("{0:###0.00000000}", Rd("tb1_J0001")), "0")     '県計
        ' The grouped custom format has no decimal part, so a value is rounded to a whole number:
        ' 1234567 shows as "1,234,567" and 12.6 as "13". The final 0 placeholder makes zero show
        ' as "0" rather than an empty string. A negative value keeps its sign, as "-1,500". The
        ' group separator comes from the current thread culture.
        J0011.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")  '総数－人口
        J0012.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")  '　男
        J0013.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")  '　女
        ' Control IDs skip some numbers, for example there is no J0014 or J0020 here. A column is
        ' read only if a line names it. To show a new value, add a column to the query whose name
        ' is "tb1_" plus the new control's ID, and add a matching line here. Leaving out either
        ' half breaks the fill: a missing control fails at compile time, and a missing column
        ' fails at run time.
        J0015.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")  '一般世帯数
        J0016.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")  '15歳未満　人口
        J0017.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0017")), "0")  '　男
        J0018.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")  '　女
        J0019.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")  '15～64歳　人口
        J0021.Text = IIf(IsDBNull(Rd("tb1_J0021")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0021")), "0")  '　男
        J0022.Text = IIf(IsDBNull(Rd("tb1_J0022")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0022")), "0")  '　女
        J0023.Text = IIf(IsDBNull(Rd("tb1_J0023")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0023")), "0")  '65～74歳　人口
        J0025.Text = IIf(IsDBNull(Rd("tb1_J0025")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0025")), "0")  '　男
        J0026.Text = IIf(IsDBNull(Rd("tb1_J0026")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0026")), "0")  '　女
        J0027.Text = IIf(IsDBNull(Rd("tb1_J0027")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0027")), "0")  '75歳以上　人口
        J0028.Text = IIf(IsDBNull(Rd("tb1_J0028")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0028")), "0")  '　男
        J0029.Text = IIf(IsDBNull(Rd("tb1_J0029")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0029")), "0")  '　女
        J0031.Text = IIf(IsDBNull(Rd("tb1_J0031")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0031")), "0")  '県計
        ' The bracket counts and the total columns beside them are each read on their own. Nothing
        ' on this page adds or checks one figure against another, so any mismatch in the stored
        ' row is displayed exactly as it comes back from the query.
        J0032.Text = IIf(IsDBNull(Rd("tb1_J0032")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0032")), "0")  '３歳未満人口
        J0033.Text = IIf(IsDBNull(Rd("tb1_J0033")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0033")), "0")  '県計
        J0035.Text = IIf(IsDBNull(Rd("tb1_J0035")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0035")), "0")  '３～15歳未満人口
        J0036.Text = IIf(IsDBNull(Rd("tb1_J0036")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0036")), "0")  '県計
        J0037.Text = IIf(IsDBNull(Rd("tb1_J0037")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0037")), "0")  '15～18歳未満人口
        J0038.Text = IIf(IsDBNull(Rd("tb1_J0038")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0038")), "0")  '県計
        J0039.Text = IIf(IsDBNull(Rd("tb1_J0039")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0039")), "0")  '18～22歳未満人口
        J0041.Text = IIf(IsDBNull(Rd("tb1_J0041")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0041")), "0")  '県計
        J0042.Text = IIf(IsDBNull(Rd("tb1_J0042")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0042")), "0")  '22～30歳未満人口
        J0043.Text = IIf(IsDBNull(Rd("tb1_J0043")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0043")), "0")  '県計
        J0045.Text = IIf(IsDBNull(Rd("tb1_J0045")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0045")), "0")  '30～40歳未満人口
        J0046.Text = IIf(IsDBNull(Rd("tb1_J0046")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0046")), "0")  '県計
        J0047.Text = IIf(IsDBNull(Rd("tb1_J0047")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0047")), "0")  '40～50歳未満人口
        J0048.Text = IIf(IsDBNull(Rd("tb1_J0048")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0048")), "0")  '県計
        J0049.Text = IIf(IsDBNull(Rd("tb1_J0049")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0049")), "0")  '50～60歳未満人口
        J0051.Text = IIf(IsDBNull(Rd("tb1_J0051")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0051")), "0")  '県計
        J0052.Text = IIf(IsDBNull(Rd("tb1_J0052")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0052")), "0")  '60～70歳未満人口
        J0053.Text = IIf(IsDBNull(Rd("tb1_J0053")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0053")), "0")  '県計
        J0055.Text = IIf(IsDBNull(Rd("tb1_J0055")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0055")), "0")  '70～75歳未満人口
        J0056.Text = IIf(IsDBNull(Rd("tb1_J0056")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0056")), "0")  '県計
        J0057.Text = IIf(IsDBNull(Rd("tb1_J0057")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0057")), "0")  '75～80歳未満人口
        J0058.Text = IIf(IsDBNull(Rd("tb1_J0058")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0058")), "0")  '県計
        J0059.Text = IIf(IsDBNull(Rd("tb1_J0059")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0059")), "0")  '80歳以上人口
        J0061.Text = IIf(IsDBNull(Rd("tb1_J0061")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0061")), "0")  '県計
        ' The male and female breakdowns follow the same pattern as the brackets above. The lines
        ' do not depend on one another, so their order matters only for how far the fill gets
        ' before an exception stops it.
        J0062.Text = IIf(IsDBNull(Rd("tb1_J0062")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0062")), "0")  '３歳未満　男
        J0063.Text = IIf(IsDBNull(Rd("tb1_J0063")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0063")), "0")  '　女
        J0071.Text = IIf(IsDBNull(Rd("tb1_J0071")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0071")), "0")  '県計
        J0072.Text = IIf(IsDBNull(Rd("tb1_J0072")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0072")), "0")  '３～15歳未満　男
        J0073.Text = IIf(IsDBNull(Rd("tb1_J0073")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0073")), "0")  '　女
        J0075.Text = IIf(IsDBNull(Rd("tb1_J0075")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0075")), "0")  '県計
        J0076.Text = IIf(IsDBNull(Rd("tb1_J0076")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0076")), "0")  '15～18歳未満　男
        J0078.Text = IIf(IsDBNull(Rd("tb1_J0078")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0078")), "0")  '　女
        J0079.Text = IIf(IsDBNull(Rd("tb1_J0079")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0079")), "0")  '県計
        J0081.Text = IIf(IsDBNull(Rd("tb1_J0081")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0081")), "0")  '18～22歳未満　男
        J0082.Text = IIf(IsDBNull(Rd("tb1_J0082")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0082")), "0")  '　女
        J0083.Text = IIf(IsDBNull(Rd("tb1_J0083")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0083")), "0")  '県計
        J0085.Text = IIf(IsDBNull(Rd("tb1_J0085")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0085")), "0")  '22～30歳未満　男
        J0086.Text = IIf(IsDBNull(Rd("tb1_J0086")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0086")), "0")  '　女
        J0088.Text = IIf(IsDBNull(Rd("tb1_J0088")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0088")), "0")  '県計
        J0089.Text = IIf(IsDBNull(Rd("tb1_J0089")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0089")), "0")  '30～40歳未満　男
        J0091.Text = IIf(IsDBNull(Rd("tb1_J0091")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0091")), "0")  '　女
        J0092.Text = IIf(IsDBNull(Rd("tb1_J0092")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0092")), "0")  '県計
        J0093.Text = IIf(IsDBNull(Rd("tb1_J0093")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0093")), "0")  '40～50歳未満　男
        J0095.Text = IIf(IsDBNull(Rd("tb1_J0095")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0095")), "0")  '　女
        J0096.Text = IIf(IsDBNull(Rd("tb1_J0096")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0096")), "0")  '県計
        J0098.Text = IIf(IsDBNull(Rd("tb1_J0098")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0098")), "0")  '50～60歳未満　男
        J0099.Text = IIf(IsDBNull(Rd("tb1_J0099")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0099")), "0")  '　女
        J0101.Text = IIf(IsDBNull(Rd("tb1_J0101")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0101")), "0")  '県計
        J0102.Text = IIf(IsDBNull(Rd("tb1_J0102")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0102")), "0")  '60～70歳未満　男
        J0103.Text = IIf(IsDBNull(Rd("tb1_J0103")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0103")), "0")  '　女
        J0105.Text = IIf(IsDBNull(Rd("tb1_J0105")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0105")), "0")  '県計
        J0106.Text = IIf(IsDBNull(Rd("tb1_J0106")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0106")), "0")  '70～75歳未満　男
        J0108.Text = IIf(IsDBNull(Rd("tb1_J0108")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0108")), "0")  '　女
        J0109.Text = IIf(IsDBNull(Rd("tb1_J0109")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0109")), "0")  '県計
        J0111.Text = IIf(IsDBNull(Rd("tb1_J0111")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0111")), "0")  '75～80歳未満　男
        J0112.Text = IIf(IsDBNull(Rd("tb1_J0112")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0112")), "0")  '　女
        J0113.Text = IIf(IsDBNull(Rd("tb1_J0113")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0113")), "0")  '県計
        J0115.Text = IIf(IsDBNull(Rd("tb1_J0115")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0115")), "0")  '80歳以上　男
        J0116.Text = IIf(IsDBNull(Rd("tb1_J0116")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0116")), "0")  '　女
        J0118.Text = IIf(IsDBNull(Rd("tb1_J0118")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0118")), "0")  '県計
        J0119.Text = IIf(IsDBNull(Rd("tb1_J0119")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0119")), "0")  '15歳未満　男
        J0121.Text = IIf(IsDBNull(Rd("tb1_J0121")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0121")), "0")  '　女
        J0122.Text = IIf(IsDBNull(Rd("tb1_J0122")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0122")), "0")  '県計
        J0123.Text = IIf(IsDBNull(Rd("tb1_J0123")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0123")), "0")  '15～64歳　男
        J0131.Text = IIf(IsDBNull(Rd("tb1_J0131")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0131")), "0")  '　女
        J0132.Text = IIf(IsDBNull(Rd("tb1_J0132")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0132")), "0")  '県計
        J0133.Text = IIf(IsDBNull(Rd("tb1_J0133")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0133")), "0")  '65～74歳　男
        J0135.Text = IIf(IsDBNull(Rd("tb1_J0135")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0135")), "0")  '　女
        J0136.Text = IIf(IsDBNull(Rd("tb1_J0136")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0136")), "0")  '県計
        J0137.Text = IIf(IsDBNull(Rd("tb1_J0137")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0137")), "0")  '75歳以上　男
        J0138.Text = IIf(IsDBNull(Rd("tb1_J0138")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0138")), "0")  '　女
        J0139.Text = IIf(IsDBNull(Rd("tb1_J0139")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0139")), "0")  '県計
        ' The household and dwelling figures use the same whole-number format and the same
        ' null-to-"0" rule as the population counts.
        J0141.Text = IIf(IsDBNull(Rd("tb1_J0141")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0141")), "0")  '総数　世帯
        J0142.Text = IIf(IsDBNull(Rd("tb1_J0142")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0142")), "0")  '施設等の世帯
        J0143.Text = IIf(IsDBNull(Rd("tb1_J0143")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0143")), "0")  '居住世帯のある住宅
        J0145.Text = IIf(IsDBNull(Rd("tb1_J0145")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0145")), "0")  '　居住者のいる住宅世帯　計
        J0146.Text = IIf(IsDBNull(Rd("tb1_J0146")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0146")), "0")  '　主世帯
        J0147.Text = IIf(IsDBNull(Rd("tb1_J0147")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0147")), "0")  '　　単独世帯
        J0148.Text = IIf(IsDBNull(Rd("tb1_J0148")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0148")), "0")  '　間借り世帯
        J0149.Text = IIf(IsDBNull(Rd("tb1_J0149")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0149")), "0")  '　居住者のいない住宅世帯
        J0151.Text = IIf(IsDBNull(Rd("tb1_J0151")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0151")), "0")  '一般世帯人員
        ' This line also uses the whole-number format. If the column holds a fractional value, the
        ' format rounds it: 2.45 shows as "2" and 2.5 as "3". A value with decimals would need a
        ' format with decimal places, like the one used for J0001.
        J0152.Text = IIf(IsDBNull(Rd("tb1_J0152")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0152")), "0")  '１世帯あたり人員
        '(200)年齢５歳階級
        J0161.Text = IIf(IsDBNull(Rd("tb1_J0161")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0161")), "0")  '0－4歳
        ' The five-year age bands are read one column per band, from J0161 through J0182. None of
        ' them is summed here.
        J0162.Text = IIf(IsDBNull(Rd("tb1_J0162")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0162")), "0")  '5－9歳
        J0163.Text = IIf(IsDBNull(Rd("tb1_J0163")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0163")), "0")  '10－14歳
        J0165.Text = IIf(IsDBNull(Rd("tb1_J0165")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0165")), "0")  '15－19歳
        J0166.Text = IIf(IsDBNull(Rd("tb1_J0166")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0166")), "0")  '20－24歳
        J0167.Text = IIf(IsDBNull(Rd("tb1_J0167")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0167")), "0")  '25－29歳
        J0168.Text = IIf(IsDBNull(Rd("tb1_J0168")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0168")), "0")  '30－34歳
        J0169.Text = IIf(IsDBNull(Rd("tb1_J0169")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0169")), "0")  '35－39歳
        J0171.Text = IIf(IsDBNull(Rd("tb1_J0171")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0171")), "0")  '40－44歳
        J0172.Text = IIf(IsDBNull(Rd("tb1_J0172")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0172")), "0")  '45－49歳
        J0173.Text = IIf(IsDBNull(Rd("tb1_J0173")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0173")), "0")  '50－54歳
        J0175.Text = IIf(IsDBNull(Rd("tb1_J0175")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0175")), "0")  '55－59歳
        J0176.Text = IIf(IsDBNull(Rd("tb1_J0176")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0176")), "0")  '60－64歳
        J0177.Text = IIf(IsDBNull(Rd("tb1_J0177")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0177")), "0")  '65－69歳
        J0178.Text = IIf(IsDBNull(Rd("tb1_J0178")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0178")), "0")  '70－74歳
        J0179.Text = IIf(IsDBNull(Rd("tb1_J0179")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0179")), "0")  '75－79歳
        J0181.Text = IIf(IsDBNull(Rd("tb1_J0181")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0181")), "0")  '80－84歳
        J0182.Text = IIf(IsDBNull(Rd("tb1_J0182")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0182")), "0")  '85歳以上
        '(300)国籍別人口
        J0191.Text = IIf(IsDBNull(Rd("tb1_J0191")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0191")), "0")  '日本人
        ' The two nationality counts are shown as stored. No total is derived from them on this
        ' page.
        J0192.Text = IIf(IsDBNull(Rd("tb1_J0192")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0192")), "0")  '外国人
        ' This is the second field with the eight-decimal format. A null still shows as "0", not
        ' as a zero padded to eight places.
        J0193.Text = IIf(IsDBNull(Rd("tb1_J0193")) = False, String.Format("{0:###0.00000000}", Rd("tb1_J0193")), "0")  '県計

        ' Slot 0 is cleared to an empty string. Slot 1 takes the raw update-check column without
        ' the null test used for the display fields. The array is then stored in session under the
        ' key "UpdChk", so a later request in the same session reads this row's value from there.
        ' This line runs only after every display field has been filled, so a failure earlier in
        ' the method leaves the previous session value in place.
        gupdchk(0) = "" : gupdchk(1) = Rd("tb1_UPDCHK") : Session("UpdChk") = gupdchk
        ' Reaching this line means every column was read and every control was set. The caller
        ' cannot learn anything from the result beyond that the fill completed.
        Return True

    End Function

End Class
