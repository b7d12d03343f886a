' Copies one row of an ODBC result into the page's display controls and keeps that row's UPDCHK
' values in session state. Gamen_Set reads aliased columns whose tb1_ to tb5_ prefixes group them
' by source. It formats numbers with digit grouping and dates as yyyy/MM/dd, and shows "0" or an
' empty string when a column is null. It then builds the fiscal-year and month-range captions,
' looks up two names keyed on the TCD and HCD controls, and stores the five UPDCHK values under
' one session key. The reader must already be on a row, and TCD and HCD must hold their codes
' before the call.
Option Explicit On

Imports System.Configuration.ConfigurationManager
Imports System.Data.Odbc

Partial Public Class JT022画62
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' 画面へのデータセット
    ''' </summary>
    ''' <param name="Rd">レコードセット</param>
    ''' <returns>結果 True:正常 False:異常</returns>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        '初期設定
        J091.Text = IIf(Not IsDBNull(Rd("tb1_J0091")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0091")), "0")
        ' Like the line above, every numeric field uses IIf, and IIf evaluates both branches, so
        ' String.Format runs even for a null column before IIf picks the result. The pattern
        ' ###,###,###,##0 groups digits with the culture's separator and keeps at least one digit:
        ' 1234567 shows as 1,234,567, 0 as 0 and -1500 as -1,500, and any fraction is rounded
        ' away. A null column shows "0", the same as a stored zero.
        J092.Text = IIf(Not IsDBNull(Rd("tb1_J0092")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0092")), "0")
        J094.Text = IIf(Not IsDBNull(Rd("tb1_J0094")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0094")), "0")
        J095.Text = IIf(Not IsDBNull(Rd("tb1_J0095")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0095")), "0")
        J4061.Text = IIf(Not IsDBNull(Rd("tb1_J4061")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4061")), "0")
        J096.Text = IIf(Not IsDBNull(Rd("tb1_J0096")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0096")), "0")
        J4062.Text = IIf(Not IsDBNull(Rd("tb1_J4062")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4062")), "0")
        J098.Text = IIf(Not IsDBNull(Rd("tb1_J0098")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0098")), "0")
        J4063.Text = IIf(Not IsDBNull(Rd("tb1_J4063")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4063")), "0")
        J111.Text = IIf(Not IsDBNull(Rd("tb1_J0111")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0111")), "0")
        J112.Text = IIf(Not IsDBNull(Rd("tb1_J0112")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0112")), "0")
        J114.Text = IIf(Not IsDBNull(Rd("tb1_J0114")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0114")), "0")
        J115.Text = IIf(Not IsDBNull(Rd("tb1_J0115")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0115")), "0")
        J4071.Text = IIf(Not IsDBNull(Rd("tb1_J4071")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4071")), "0")
        J116.Text = IIf(Not IsDBNull(Rd("tb1_J0116")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0116")), "0")
        J4072.Text = IIf(Not IsDBNull(Rd("tb1_J4072")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4072")), "0")
        J118.Text = IIf(Not IsDBNull(Rd("tb1_J0118")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0118")), "0")
        J4073.Text = IIf(Not IsDBNull(Rd("tb1_J4073")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4073")), "0")
        ' The tb5_ columns fill the J4081 to J4098 controls and keep their number unchanged. In
        ' the tb1_ to tb4_ blocks a leading zero in the column number is dropped from the control
        ' name, so tb1_J0091 goes to J091.
        J4081.Text = IIf(Not IsDBNull(Rd("tb5_J4081")), String.Format("{0:###,###,###,##0}", Rd("tb5_J4081")), "0")
        J4082.Text = IIf(Not IsDBNull(Rd("tb5_J4082")), String.Format("{0:###,###,###,##0}", Rd("tb5_J4082")), "0")
        J4083.Text = IIf(Not IsDBNull(Rd("tb5_J4083")), String.Format("{0:###,###,###,##0}", Rd("tb5_J4083")), "0")
        J4084.Text = IIf(Not IsDBNull(Rd("tb5_J4084")), String.Format("{0:###,###,###,##0}", Rd("tb5_J4084")), "0")
        J4085.Text = IIf(Not IsDBNull(Rd("tb5_J4085")), String.Format("{0:###,###,###,##0}", Rd("tb5_J4085")), "0")
        J4086.Text = IIf(Not IsDBNull(Rd("tb5_J4086")), String.Format("{0:###,###,###,##0}", Rd("tb5_J4086")), "0")
        J4087.Text = IIf(Not IsDBNull(Rd("tb5_J4087")), String.Format("{0:###,###,###,##0}", Rd("tb5_J4087")), "0")
        J4088.Text = IIf(Not IsDBNull(Rd("tb5_J4088")), String.Format("{0:###,###,###,##0}", Rd("tb5_J4088")), "0")
        J4091.Text = IIf(Not IsDBNull(Rd("tb5_J4091")), String.Format("{0:###,###,###,##0}", Rd("tb5_J4091")), "0")
        J4092.Text = IIf(Not IsDBNull(Rd("tb5_J4092")), String.Format("{0:###,###,###,##0}", Rd("tb5_J4092")), "0")
        J4093.Text = IIf(Not IsDBNull(Rd("tb5_J4093")), String.Format("{0:###,###,###,##0}", Rd("tb5_J4093")), "0")
        J4094.Text = IIf(Not IsDBNull(Rd("tb5_J4094")), String.Format("{0:###,###,###,##0}", Rd("tb5_J4094")), "0")
        J4095.Text = IIf(Not IsDBNull(Rd("tb5_J4095")), String.Format("{0:###,###,###,##0}", Rd("tb5_J4095")), "0")
        J4096.Text = IIf(Not IsDBNull(Rd("tb5_J4096")), String.Format("{0:###,###,###,##0}", Rd("tb5_J4096")), "0")
        J4097.Text = IIf(Not IsDBNull(Rd("tb5_J4097")), String.Format("{0:###,###,###,##0}", Rd("tb5_J4097")), "0")
        J4098.Text = IIf(Not IsDBNull(Rd("tb5_J4098")), String.Format("{0:###,###,###,##0}", Rd("tb5_J4098")), "0")
        ' The tb2_, tb3_ and tb4_ blocks each set sixteen controls in two groups of eight with the
        ' same layout: four plain columns, a J41xx column, a plain one, another J41xx column, then
        ' a last plain one.
        J674.Text = IIf(Not IsDBNull(Rd("tb2_J0674")), String.Format("{0:###,###,###,##0}", Rd("tb2_J0674")), "0")
        J675.Text = IIf(Not IsDBNull(Rd("tb2_J0675")), String.Format("{0:###,###,###,##0}", Rd("tb2_J0675")), "0")
        J676.Text = IIf(Not IsDBNull(Rd("tb2_J0676")), String.Format("{0:###,###,###,##0}", Rd("tb2_J0676")), "0")
        J677.Text = IIf(Not IsDBNull(Rd("tb2_J0677")), String.Format("{0:###,###,###,##0}", Rd("tb2_J0677")), "0")
        J4101.Text = IIf(Not IsDBNull(Rd("tb2_J4101")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4101")), "0")
        J678.Text = IIf(Not IsDBNull(Rd("tb2_J0678")), String.Format("{0:###,###,###,##0}", Rd("tb2_J0678")), "0")
        J4102.Text = IIf(Not IsDBNull(Rd("tb2_J4102")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4102")), "0")
        J679.Text = IIf(Not IsDBNull(Rd("tb2_J0679")), String.Format("{0:###,###,###,##0}", Rd("tb2_J0679")), "0")
        J694.Text = IIf(Not IsDBNull(Rd("tb2_J0694")), String.Format("{0:###,###,###,##0}", Rd("tb2_J0694")), "0")
        J695.Text = IIf(Not IsDBNull(Rd("tb2_J0695")), String.Format("{0:###,###,###,##0}", Rd("tb2_J0695")), "0")
        J696.Text = IIf(Not IsDBNull(Rd("tb2_J0696")), String.Format("{0:###,###,###,##0}", Rd("tb2_J0696")), "0")
        J697.Text = IIf(Not IsDBNull(Rd("tb2_J0697")), String.Format("{0:###,###,###,##0}", Rd("tb2_J0697")), "0")
        J4111.Text = IIf(Not IsDBNull(Rd("tb2_J4111")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4111")), "0")
        J698.Text = IIf(Not IsDBNull(Rd("tb2_J0698")), String.Format("{0:###,###,###,##0}", Rd("tb2_J0698")), "0")
        J4112.Text = IIf(Not IsDBNull(Rd("tb2_J4112")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4112")), "0")
        J699.Text = IIf(Not IsDBNull(Rd("tb2_J0699")), String.Format("{0:###,###,###,##0}", Rd("tb2_J0699")), "0")
        J704.Text = IIf(Not IsDBNull(Rd("tb3_J0704")), String.Format("{0:###,###,###,##0}", Rd("tb3_J0704")), "0")
        J705.Text = IIf(Not IsDBNull(Rd("tb3_J0705")), String.Format("{0:###,###,###,##0}", Rd("tb3_J0705")), "0")
        J706.Text = IIf(Not IsDBNull(Rd("tb3_J0706")), String.Format("{0:###,###,###,##0}", Rd("tb3_J0706")), "0")
        J707.Text = IIf(Not IsDBNull(Rd("tb3_J0707")), String.Format("{0:###,###,###,##0}", Rd("tb3_J0707")), "0")
        J4121.Text = IIf(Not IsDBNull(Rd("tb3_J4121")), String.Format("{0:###,###,###,##0}", Rd("tb3_J4121")), "0")
        J708.Text = IIf(Not IsDBNull(Rd("tb3_J0708")), String.Format("{0:###,###,###,##0}", Rd("tb3_J0708")), "0")
        J4122.Text = IIf(Not IsDBNull(Rd("tb3_J4122")), String.Format("{0:###,###,###,##0}", Rd("tb3_J4122")), "0")
        J709.Text = IIf(Not IsDBNull(Rd("tb3_J0709")), String.Format("{0:###,###,###,##0}", Rd("tb3_J0709")), "0")
        J724.Text = IIf(Not IsDBNull(Rd("tb3_J0724")), String.Format("{0:###,###,###,##0}", Rd("tb3_J0724")), "0")
        J725.Text = IIf(Not IsDBNull(Rd("tb3_J0725")), String.Format("{0:###,###,###,##0}", Rd("tb3_J0725")), "0")
        J726.Text = IIf(Not IsDBNull(Rd("tb3_J0726")), String.Format("{0:###,###,###,##0}", Rd("tb3_J0726")), "0")
        J727.Text = IIf(Not IsDBNull(Rd("tb3_J0727")), String.Format("{0:###,###,###,##0}", Rd("tb3_J0727")), "0")
        J4131.Text = IIf(Not IsDBNull(Rd("tb3_J4131")), String.Format("{0:###,###,###,##0}", Rd("tb3_J4131")), "0")
        J728.Text = IIf(Not IsDBNull(Rd("tb3_J0728")), String.Format("{0:###,###,###,##0}", Rd("tb3_J0728")), "0")
        J4132.Text = IIf(Not IsDBNull(Rd("tb3_J4132")), String.Format("{0:###,###,###,##0}", Rd("tb3_J4132")), "0")
        J729.Text = IIf(Not IsDBNull(Rd("tb3_J0729")), String.Format("{0:###,###,###,##0}", Rd("tb3_J0729")), "0")
        J734.Text = IIf(Not IsDBNull(Rd("tb4_J0734")), String.Format("{0:###,###,###,##0}", Rd("tb4_J0734")), "0")
        J735.Text = IIf(Not IsDBNull(Rd("tb4_J0735")), String.Format("{0:###,###,###,##0}", Rd("tb4_J0735")), "0")
        J736.Text = IIf(Not IsDBNull(Rd("tb4_J0736")), String.Format("{0:###,###,###,##0}", Rd("tb4_J0736")), "0")
        J737.Text = IIf(Not IsDBNull(Rd("tb4_J0737")), String.Format("{0:###,###,###,##0}", Rd("tb4_J0737")), "0")
        J4141.Text = IIf(Not IsDBNull(Rd("tb4_J4141")), String.Format("{0:###,###,###,##0}", Rd("tb4_J4141")), "0")
        J738.Text = IIf(Not IsDBNull(Rd("tb4_J0738")), String.Format("{0:###,###,###,##0}", Rd("tb4_J0738")), "0")
        J4142.Text = IIf(Not IsDBNull(Rd("tb4_J4142")), String.Format("{0:###,###,###,##0}", Rd("tb4_J4142")), "0")
        J739.Text = IIf(Not IsDBNull(Rd("tb4_J0739")), String.Format("{0:###,###,###,##0}", Rd("tb4_J0739")), "0")
        J754.Text = IIf(Not IsDBNull(Rd("tb4_J0754")), String.Format("{0:###,###,###,##0}", Rd("tb4_J0754")), "0")
        J755.Text = IIf(Not IsDBNull(Rd("tb4_J0755")), String.Format("{0:###,###,###,##0}", Rd("tb4_J0755")), "0")
        J756.Text = IIf(Not IsDBNull(Rd("tb4_J0756")), String.Format("{0:###,###,###,##0}", Rd("tb4_J0756")), "0")
        J757.Text = IIf(Not IsDBNull(Rd("tb4_J0757")), String.Format("{0:###,###,###,##0}", Rd("tb4_J0757")), "0")
        J4151.Text = IIf(Not IsDBNull(Rd("tb4_J4151")), String.Format("{0:###,###,###,##0}", Rd("tb4_J4151")), "0")
        J758.Text = IIf(Not IsDBNull(Rd("tb4_J0758")), String.Format("{0:###,###,###,##0}", Rd("tb4_J0758")), "0")
        J4152.Text = IIf(Not IsDBNull(Rd("tb4_J4152")), String.Format("{0:###,###,###,##0}", Rd("tb4_J4152")), "0")
        J759.Text = IIf(Not IsDBNull(Rd("tb4_J0759")), String.Format("{0:###,###,###,##0}", Rd("tb4_J0759")), "0")
        ' These two controls take tb1_ columns again, so the tb1_ fields are not contiguous in
        ' this list.
        J4161.Text = IIf(Not IsDBNull(Rd("tb1_J4161")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4161")), "0")
        J4171.Text = IIf(Not IsDBNull(Rd("tb1_J4171")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4171")), "0")
        ' A null date leaves the box empty, and the range caption below tests for that empty
        ' string. The "/" in the pattern is replaced by the current culture's date separator, and
        ' DateTime.Parse below reads the text back under that same culture.
        STUKI.Text = IIf(Not IsDBNull(Rd("tb1_STUKI")), String.Format("{0:yyyy/MM/dd}", Rd("tb1_STUKI")), "")
        ETUKI.Text = IIf(Not IsDBNull(Rd("tb1_ETUKI")), String.Format("{0:yyyy/MM/dd}", Rd("tb1_ETUKI")), "")

        ' gﾈﾝﾄﾞ is passed to cm.GetWareki as an eight-digit yyyyMMdd string, and "年度" is appended
        ' to whatever comes back.
        NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度"
        ' The label is hidden, so the caption is not rendered even though its text is set here and
        ' again after the range caption.
        NENDO.Visible = False
        ' The range caption is built only when both dates are present; otherwise it is set to an
        ' empty string. Each end is re-parsed from the box text and passed to cm.GetWareki as
        ' yyyyMMdd. It is then followed by ToString("年MM月分"), where 年, 月 and 分 are literal
        ' characters and MM is the zero-padded month, so month 4 yields 年04月分. The two ends are
        ' joined by a full-width tilde with full-width spaces, inside full-width parentheses.
        If STUKI.Text <> "" AndAlso ETUKI.Text <> "" Then
            年月範囲1.Text = "（" + cm.GetWareki(DateTime.Parse(STUKI.Text).ToString("yyyyMMdd")) + DateTime.Parse(STUKI.Text).ToString("年MM月分") + "　～　" + cm.GetWareki(DateTime.Parse(ETUKI.Text).ToString("yyyyMMdd")) + DateTime.Parse(ETUKI.Text).ToString("年MM月分") + "）"
        Else
            年月範囲1.Text = ""
        End If
        NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度"
        ' The lookup conditions are built by joining the raw text of TCD and HCD into the
        ' condition string, so both controls must already hold their codes when this runs. The
        ' final "" argument is passed to cm.Refer unchanged.
        TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD=" & TCD.Text, "")
        HNM.Text = cm.Refer("保険者マスタ", "HNM", "TCD=" & TCD.Text & " And HCD=" & HCD.Text, "")

        'UPDCHK
        gupdchk(0) = ""
        ' Index 0 is left blank and indexes 1 to 5 line up with the tb1_ to tb5_ prefixes. These
        ' columns are read directly, without the null fallback used for the display fields.
        gupdchk(1) = Rd("tb1_UPDCHK")
        gupdchk(2) = Rd("tb2_UPDCHK")
        gupdchk(3) = Rd("tb3_UPDCHK")
        gupdchk(4) = Rd("tb4_UPDCHK")
        gupdchk(5) = Rd("tb5_UPDCHK")
        ' The whole array is stored in session under "UpdChk", so it stays available to later
        ' requests in the same session after this page finishes.
        Session("UpdChk") = gupdchk

        ' Every path that completes returns True. There is no Try block, so a missing column name
        ' or a failed conversion raises an exception to the caller instead of producing False.
        Return True
    End Function
End Class
