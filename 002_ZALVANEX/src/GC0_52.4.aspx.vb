' Copies one row of an ODBC query result onto the page's controls. Each numeric column, aliased
' with a prefix from tb1_ to tb5_, is shown as a grouped integer, or as "0" when it is null. Three
' message columns are shown as plain text, or left blank when null. Each prefix's UPDCHK value is
' then saved in session state. The caller must open the reader and advance it onto a row before
' passing it in; Gamen_Set only reads columns by name and never moves or closes the reader.
Imports System.Data.Odbc
Partial Public Class GC0画52
    Inherits System.Web.UI.Page

    '------ 画面項目設定処理 START -----------------------------------------------------------------------------------
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        ' Every numeric line follows this pattern. The column is looked up by its alias, so the
        ' query must return exactly that name, or the indexer throws IndexOutOfRangeException. The
        ' custom format groups digits in threes with the current culture's separator and shows no
        ' decimals: 1234567 becomes "1,234,567", 1234.6 rounds to "1,235", -1500 becomes "-1,500",
        ' and 0 shows as "0" because the last placeholder is a 0. IIf is an ordinary function, so
        ' both branches are evaluated before the null test picks one, and a DBNull column yields
        ' the literal "0".
        C031.Text = IIf(IsDBNull(Rd("tb1_G0C031")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0C031")), "0")
        C032.Text = IIf(IsDBNull(Rd("tb1_G0C032")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0C032")), "0")
        C033.Text = IIf(IsDBNull(Rd("tb1_G0C033")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0C033")), "0")
        C034.Text = IIf(IsDBNull(Rd("tb1_G0C034")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0C034")), "0")
        ' Columns prefixed tb5_ are interleaved with the tb1_ ones here, so the single row must
        ' carry values for every prefix at once; a DBNull in any of them still displays as "0".
        C559.Text = IIf(IsDBNull(Rd("tb5_G0C559")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_G0C559")), "0")
        C035.Text = IIf(IsDBNull(Rd("tb1_G0C035")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0C035")), "0")
        C560.Text = IIf(IsDBNull(Rd("tb5_G0C560")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_G0C560")), "0")
        C036.Text = IIf(IsDBNull(Rd("tb1_G0C036")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0C036")), "0")
        C561.Text = IIf(IsDBNull(Rd("tb5_G0C561")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_G0C561")), "0")
        C043.Text = IIf(IsDBNull(Rd("tb1_G0C043")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0C043")), "0")
        C044.Text = IIf(IsDBNull(Rd("tb1_G0C044")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0C044")), "0")
        C045.Text = IIf(IsDBNull(Rd("tb1_G0C045")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0C045")), "0")
        C046.Text = IIf(IsDBNull(Rd("tb1_G0C046")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0C046")), "0")
        C562.Text = IIf(IsDBNull(Rd("tb5_G0C562")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_G0C562")), "0")
        C047.Text = IIf(IsDBNull(Rd("tb1_G0C047")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0C047")), "0")
        C563.Text = IIf(IsDBNull(Rd("tb5_G0C563")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_G0C563")), "0")
        C048.Text = IIf(IsDBNull(Rd("tb1_G0C048")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0C048")), "0")
        C564.Text = IIf(IsDBNull(Rd("tb5_G0C564")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_G0C564")), "0")
        C565.Text = IIf(IsDBNull(Rd("tb5_G0C565")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_G0C565")), "0")
        C566.Text = IIf(IsDBNull(Rd("tb5_G0C566")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_G0C566")), "0")
        C567.Text = IIf(IsDBNull(Rd("tb5_G0C567")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_G0C567")), "0")
        C568.Text = IIf(IsDBNull(Rd("tb5_G0C568")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_G0C568")), "0")
        C569.Text = IIf(IsDBNull(Rd("tb5_G0C569")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_G0C569")), "0")
        C570.Text = IIf(IsDBNull(Rd("tb5_G0C570")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_G0C570")), "0")
        C571.Text = IIf(IsDBNull(Rd("tb5_G0C571")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_G0C571")), "0")
        C572.Text = IIf(IsDBNull(Rd("tb5_G0C572")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_G0C572")), "0")
        C573.Text = IIf(IsDBNull(Rd("tb5_G0C573")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_G0C573")), "0")
        C574.Text = IIf(IsDBNull(Rd("tb5_G0C574")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_G0C574")), "0")
        C575.Text = IIf(IsDBNull(Rd("tb5_G0C575")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_G0C575")), "0")
        C576.Text = IIf(IsDBNull(Rd("tb5_G0C576")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_G0C576")), "0")
        C577.Text = IIf(IsDBNull(Rd("tb5_G0C577")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_G0C577")), "0")
        C578.Text = IIf(IsDBNull(Rd("tb5_G0C578")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_G0C578")), "0")
        C579.Text = IIf(IsDBNull(Rd("tb5_G0C579")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_G0C579")), "0")
        C580.Text = IIf(IsDBNull(Rd("tb5_G0C580")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_G0C580")), "0")
        ' The tb2_ columns fill their own block of controls. Each control's number matches its
        ' column's number (C375 from tb2_G0C375, C581 from tb2_G0C581), which is the pairing to
        ' keep when adding a field.
        C375.Text = IIf(IsDBNull(Rd("tb2_G0C375")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0C375")), "0")
        C376.Text = IIf(IsDBNull(Rd("tb2_G0C376")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0C376")), "0")
        C581.Text = IIf(IsDBNull(Rd("tb2_G0C581")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0C581")), "0")
        C377.Text = IIf(IsDBNull(Rd("tb2_G0C377")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0C377")), "0")
        C582.Text = IIf(IsDBNull(Rd("tb2_G0C582")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0C582")), "0")
        C378.Text = IIf(IsDBNull(Rd("tb2_G0C378")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0C378")), "0")
        C583.Text = IIf(IsDBNull(Rd("tb2_G0C583")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0C583")), "0")
        C379.Text = IIf(IsDBNull(Rd("tb2_G0C379")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0C379")), "0")
        C391.Text = IIf(IsDBNull(Rd("tb2_G0C391")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0C391")), "0")
        C392.Text = IIf(IsDBNull(Rd("tb2_G0C392")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0C392")), "0")
        C584.Text = IIf(IsDBNull(Rd("tb2_G0C584")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0C584")), "0")
        C393.Text = IIf(IsDBNull(Rd("tb2_G0C393")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0C393")), "0")
        C585.Text = IIf(IsDBNull(Rd("tb2_G0C585")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0C585")), "0")
        C394.Text = IIf(IsDBNull(Rd("tb2_G0C394")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0C394")), "0")
        C586.Text = IIf(IsDBNull(Rd("tb2_G0C586")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0C586")), "0")
        C395.Text = IIf(IsDBNull(Rd("tb2_G0C395")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_G0C395")), "0")
        ' The tb3_ block follows the same formatting and null-to-"0" rule. A column missing from
        ' the reader stops the method with an exception, which leaves the controls above already
        ' filled and Session("UpdChk") untouched.
        C399.Text = IIf(IsDBNull(Rd("tb3_G0C399")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_G0C399")), "0")
        C400.Text = IIf(IsDBNull(Rd("tb3_G0C400")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_G0C400")), "0")
        C587.Text = IIf(IsDBNull(Rd("tb3_G0C587")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_G0C587")), "0")
        C401.Text = IIf(IsDBNull(Rd("tb3_G0C401")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_G0C401")), "0")
        C588.Text = IIf(IsDBNull(Rd("tb3_G0C588")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_G0C588")), "0")
        C402.Text = IIf(IsDBNull(Rd("tb3_G0C402")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_G0C402")), "0")
        C589.Text = IIf(IsDBNull(Rd("tb3_G0C589")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_G0C589")), "0")
        C403.Text = IIf(IsDBNull(Rd("tb3_G0C403")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_G0C403")), "0")
        C415.Text = IIf(IsDBNull(Rd("tb3_G0C415")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_G0C415")), "0")
        C416.Text = IIf(IsDBNull(Rd("tb3_G0C416")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_G0C416")), "0")
        C590.Text = IIf(IsDBNull(Rd("tb3_G0C590")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_G0C590")), "0")
        C417.Text = IIf(IsDBNull(Rd("tb3_G0C417")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_G0C417")), "0")
        C591.Text = IIf(IsDBNull(Rd("tb3_G0C591")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_G0C591")), "0")
        C418.Text = IIf(IsDBNull(Rd("tb3_G0C418")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_G0C418")), "0")
        C592.Text = IIf(IsDBNull(Rd("tb3_G0C592")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_G0C592")), "0")
        C419.Text = IIf(IsDBNull(Rd("tb3_G0C419")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_G0C419")), "0")
        ' The tb4_ block mixes the 420s and 430s with the 590s. Each assignment sets its own
        ' control independently, so their order does not affect the result; only the session write
        ' at the end depends on every earlier read succeeding.
        C420.Text = IIf(IsDBNull(Rd("tb4_G0C420")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_G0C420")), "0")
        C421.Text = IIf(IsDBNull(Rd("tb4_G0C421")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_G0C421")), "0")
        C422.Text = IIf(IsDBNull(Rd("tb4_G0C422")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_G0C422")), "0")
        C423.Text = IIf(IsDBNull(Rd("tb4_G0C423")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_G0C423")), "0")
        C593.Text = IIf(IsDBNull(Rd("tb4_G0C593")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_G0C593")), "0")
        C424.Text = IIf(IsDBNull(Rd("tb4_G0C424")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_G0C424")), "0")
        C594.Text = IIf(IsDBNull(Rd("tb4_G0C594")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_G0C594")), "0")
        C425.Text = IIf(IsDBNull(Rd("tb4_G0C425")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_G0C425")), "0")
        C432.Text = IIf(IsDBNull(Rd("tb4_G0C432")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_G0C432")), "0")
        C433.Text = IIf(IsDBNull(Rd("tb4_G0C433")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_G0C433")), "0")
        C434.Text = IIf(IsDBNull(Rd("tb4_G0C434")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_G0C434")), "0")
        C435.Text = IIf(IsDBNull(Rd("tb4_G0C435")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_G0C435")), "0")
        C595.Text = IIf(IsDBNull(Rd("tb4_G0C595")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_G0C595")), "0")
        C436.Text = IIf(IsDBNull(Rd("tb4_G0C436")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_G0C436")), "0")
        C596.Text = IIf(IsDBNull(Rd("tb4_G0C596")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_G0C596")), "0")
        C437.Text = IIf(IsDBNull(Rd("tb4_G0C437")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_G0C437")), "0")
        ' Back to mixed tb1_ and tb5_ columns. C105 and C106 sit among C064 to C074, but they
        ' follow the same format and null rule as the rest.
        C064.Text = IIf(IsDBNull(Rd("tb1_G0C064")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0C064")), "0")
        C597.Text = IIf(IsDBNull(Rd("tb5_G0C597")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_G0C597")), "0")
        C598.Text = IIf(IsDBNull(Rd("tb5_G0C598")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_G0C598")), "0")
        C105.Text = IIf(IsDBNull(Rd("tb1_G0C105")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0C105")), "0")
        C066.Text = IIf(IsDBNull(Rd("tb1_G0C066")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0C066")), "0")
        C599.Text = IIf(IsDBNull(Rd("tb5_G0C599")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_G0C599")), "0")
        C600.Text = IIf(IsDBNull(Rd("tb5_G0C600")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_G0C600")), "0")
        C068.Text = IIf(IsDBNull(Rd("tb1_G0C068")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0C068")), "0")
        C069.Text = IIf(IsDBNull(Rd("tb1_G0C069")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0C069")), "0")
        C106.Text = IIf(IsDBNull(Rd("tb1_G0C106")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0C106")), "0")
        C071.Text = IIf(IsDBNull(Rd("tb1_G0C071")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0C071")), "0")
        C601.Text = IIf(IsDBNull(Rd("tb5_G0C601")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_G0C601")), "0")
        C602.Text = IIf(IsDBNull(Rd("tb5_G0C602")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_G0C602")), "0")
        C073.Text = IIf(IsDBNull(Rd("tb1_G0C073")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0C073")), "0")
        C074.Text = IIf(IsDBNull(Rd("tb1_G0C074")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_G0C074")), "0")
        ' Message columns are copied without numeric formatting. A non-null value reaches the
        ' string Text property through IIf's Object result, which relies on implicit conversion
        ' permitted only with Option Strict off. A null gives an empty string here rather than
        ' "0".
        MSG201.Text = IIf(IsDBNull(Rd("tb1_MSG201")) = False, Rd("tb1_MSG201"), "")
        MSG202.Text = IIf(IsDBNull(Rd("tb1_MSG202")) = False, Rd("tb1_MSG202"), "")
        MSG203.Text = IIf(IsDBNull(Rd("tb1_MSG203")) = False, Rd("tb1_MSG203"), "")

        ' Slot 0 is filled only so that indexes 1 to 5 line up with the tb1_ to tb5_ prefixes of
        ' the UPDCHK columns read below.
        gupdchk(0) = "" '未使用
        ' Unlike the display columns, the UPDCHK values get no DBNull check, so whatever the
        ' reader returns is stored as it is. gupdchk must already be allocated with at least six
        ' elements, because it is indexed up to 5 here.
        gupdchk(1) = Rd("tb1_UPDCHK")
        gupdchk(2) = Rd("tb2_UPDCHK")
        gupdchk(3) = Rd("tb3_UPDCHK")
        gupdchk(4) = Rd("tb4_UPDCHK")
        gupdchk(5) = Rd("tb5_UPDCHK")
        ' The whole array is stored under "UpdChk", replacing any earlier value. Any later code in
        ' the same session that reads this key therefore sees the UPDCHK values of the row most
        ' recently passed to this method.
        Session("UpdChk") = gupdchk

        ' Every path that reaches this line returns True, so a caller cannot get False from here;
        ' a failure surfaces only as an exception thrown by one of the reader lookups above.
        Return True

    End Function
    '------ 画面項目設定処理 END -------------------------------------------------------------------------------------

End Class
