' Copies one row from an ODBC data reader onto the page's controls and builds the date captions
' around them. Gamen_Set takes a reader already positioned on a row whose columns carry a tb1_ or
' tb2_ prefix. It formats each value into the Text of a same-named control, falling back to "0" or
' an empty string when the column is DBNull. It then builds caption labels from the page-level
' date gﾈﾝﾄﾞ through cm.GetWareki. Last, it copies the UPDCHK values from both sides of the row
' into gupdchk and stores that array in session state under "UpdChk".
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports Common.CmnClass

Partial Public Class J06032画
    Inherits System.Web.UI.Page
    '*************************************************************************************************
    '　機能：画面項目に取得結果をセットする
    '　引数：Rd              (IN)     データセット
    '　戻値：True            正常         False:異常
    '*************************************************************************************************
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        ' IIf evaluates both of its arguments, so String.Format also runs when the value is
        ' DBNull. DBNull formats as an empty string, and the outer test then discards it in favour
        ' of "0". This grouping pattern prints whole numbers with the current culture's thousands
        ' separator: 1234567 becomes "1,234,567", 0 stays "0", and 12.7 rounds to "13".
        J0011.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
        ' "#0" prints a rounded integer with at least one digit and no grouping, so 7 gives "7"
        ' and 125.6 gives "126". The "0" pattern used for J0020 behaves the same way.
        J0019.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:#0}", Rd("tb1_J0019")), "0")
        ' Text columns like this one are assigned raw, with no format, and fall back to an empty
        ' string instead of "0". The same column is parsed again as a date for Text006 further
        ' down.
        J0012.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), Rd("tb1_J0012"), "")
        J0015.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
        J0020.Text = IIf(Not IsDBNull(Rd("tb1_J0020")), String.Format("{0:0}", Rd("tb1_J0020")), "0")
        ' Shown raw here and also parsed as a date for Text008 below.
        J0021.Text = IIf(Not IsDBNull(Rd("tb1_J0021")), Rd("tb1_J0021"), "")
        J0024.Text = IIf(Not IsDBNull(Rd("tb1_J0024")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0024")), "0")
        J1212.Text = IIf(Not IsDBNull(Rd("tb1_J1212")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1212")), "0")
        J1217.Text = IIf(Not IsDBNull(Rd("tb1_J1217")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1217")), "0")
        J1218.Text = IIf(Not IsDBNull(Rd("tb1_J1218")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1218")), "0")
        J2021.Text = IIf(Not IsDBNull(Rd("tb1_J2021")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2021")), "0")
        J2031.Text = IIf(Not IsDBNull(Rd("tb1_J2031")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2031")), "0")
        ' Each numbered group (suffix 01 to 07) repeats seven fields: the 44 field with four fixed
        ' decimals, one raw text field, and five grouped integers. With four decimals, 0.25
        ' becomes "0.2500" and 12.345678 rounds to "12.3457". A DBNull still shows as a bare "0",
        ' not "0.0000", so a null and a stored zero display differently.
        J204401.Text = IIf(Not IsDBNull(Rd("tb1_J204401")), String.Format("{0:##0.0000}", Rd("tb1_J204401")), "0")
        J204501.Text = IIf(Not IsDBNull(Rd("tb1_J204501")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204501")), "0")
        J204001.Text = IIf(Not IsDBNull(Rd("tb1_J204001")), Rd("tb1_J204001"), "")
        J204101.Text = IIf(Not IsDBNull(Rd("tb1_J204101")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204101")), "0")
        J204201.Text = IIf(Not IsDBNull(Rd("tb1_J204201")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204201")), "0")
        J204701.Text = IIf(Not IsDBNull(Rd("tb1_J204701")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204701")), "0")
        J204801.Text = IIf(Not IsDBNull(Rd("tb1_J204801")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204801")), "0")
        J204402.Text = IIf(Not IsDBNull(Rd("tb1_J204402")), String.Format("{0:##0.0000}", Rd("tb1_J204402")), "0")
        J204502.Text = IIf(Not IsDBNull(Rd("tb1_J204502")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204502")), "0")
        J204002.Text = IIf(Not IsDBNull(Rd("tb1_J204002")), Rd("tb1_J204002"), "")
        J204102.Text = IIf(Not IsDBNull(Rd("tb1_J204102")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204102")), "0")
        J204202.Text = IIf(Not IsDBNull(Rd("tb1_J204202")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204202")), "0")
        J204702.Text = IIf(Not IsDBNull(Rd("tb1_J204702")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204702")), "0")
        J204802.Text = IIf(Not IsDBNull(Rd("tb1_J204802")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204802")), "0")
        J204403.Text = IIf(Not IsDBNull(Rd("tb1_J204403")), String.Format("{0:##0.0000}", Rd("tb1_J204403")), "0")
        J204503.Text = IIf(Not IsDBNull(Rd("tb1_J204503")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204503")), "0")
        J204003.Text = IIf(Not IsDBNull(Rd("tb1_J204003")), Rd("tb1_J204003"), "")
        J204103.Text = IIf(Not IsDBNull(Rd("tb1_J204103")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204103")), "0")
        J204203.Text = IIf(Not IsDBNull(Rd("tb1_J204203")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204203")), "0")
        J204703.Text = IIf(Not IsDBNull(Rd("tb1_J204703")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204703")), "0")
        J204803.Text = IIf(Not IsDBNull(Rd("tb1_J204803")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204803")), "0")
        J204404.Text = IIf(Not IsDBNull(Rd("tb1_J204404")), String.Format("{0:##0.0000}", Rd("tb1_J204404")), "0")
        J204504.Text = IIf(Not IsDBNull(Rd("tb1_J204504")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204504")), "0")
        J204004.Text = IIf(Not IsDBNull(Rd("tb1_J204004")), Rd("tb1_J204004"), "")
        J204104.Text = IIf(Not IsDBNull(Rd("tb1_J204104")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204104")), "0")
        J204204.Text = IIf(Not IsDBNull(Rd("tb1_J204204")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204204")), "0")
        J204704.Text = IIf(Not IsDBNull(Rd("tb1_J204704")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204704")), "0")
        J204804.Text = IIf(Not IsDBNull(Rd("tb1_J204804")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204804")), "0")
        J204405.Text = IIf(Not IsDBNull(Rd("tb1_J204405")), String.Format("{0:##0.0000}", Rd("tb1_J204405")), "0")
        J204505.Text = IIf(Not IsDBNull(Rd("tb1_J204505")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204505")), "0")
        J204005.Text = IIf(Not IsDBNull(Rd("tb1_J204005")), Rd("tb1_J204005"), "")
        J204105.Text = IIf(Not IsDBNull(Rd("tb1_J204105")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204105")), "0")
        J204205.Text = IIf(Not IsDBNull(Rd("tb1_J204205")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204205")), "0")
        J204705.Text = IIf(Not IsDBNull(Rd("tb1_J204705")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204705")), "0")
        J204805.Text = IIf(Not IsDBNull(Rd("tb1_J204805")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204805")), "0")
        J204406.Text = IIf(Not IsDBNull(Rd("tb1_J204406")), String.Format("{0:##0.0000}", Rd("tb1_J204406")), "0")
        J204506.Text = IIf(Not IsDBNull(Rd("tb1_J204506")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204506")), "0")
        J204006.Text = IIf(Not IsDBNull(Rd("tb1_J204006")), Rd("tb1_J204006"), "")
        J204106.Text = IIf(Not IsDBNull(Rd("tb1_J204106")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204106")), "0")
        J204206.Text = IIf(Not IsDBNull(Rd("tb1_J204206")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204206")), "0")
        J204706.Text = IIf(Not IsDBNull(Rd("tb1_J204706")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204706")), "0")
        J204806.Text = IIf(Not IsDBNull(Rd("tb1_J204806")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204806")), "0")
        J204407.Text = IIf(Not IsDBNull(Rd("tb1_J204407")), String.Format("{0:##0.0000}", Rd("tb1_J204407")), "0")
        J204507.Text = IIf(Not IsDBNull(Rd("tb1_J204507")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204507")), "0")
        J204007.Text = IIf(Not IsDBNull(Rd("tb1_J204007")), Rd("tb1_J204007"), "")
        J204107.Text = IIf(Not IsDBNull(Rd("tb1_J204107")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204107")), "0")
        J204207.Text = IIf(Not IsDBNull(Rd("tb1_J204207")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204207")), "0")
        J204707.Text = IIf(Not IsDBNull(Rd("tb1_J204707")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204707")), "0")
        J204807.Text = IIf(Not IsDBNull(Rd("tb1_J204807")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204807")), "0")
        ' These J22xx totals are the last tb1_ columns read; they use the same grouped-integer
        ' pattern as the amounts above.
        J2201.Text = IIf(Not IsDBNull(Rd("tb1_J2201")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2201")), "0")
        J2202.Text = IIf(Not IsDBNull(Rd("tb1_J2202")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2202")), "0")
        J2207.Text = IIf(Not IsDBNull(Rd("tb1_J2207")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2207")), "0")
        J2208.Text = IIf(Not IsDBNull(Rd("tb1_J2208")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2208")), "0")
        J2205.Text = IIf(Not IsDBNull(Rd("tb1_J2205")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2205")), "0")
        J2215.Text = IIf(Not IsDBNull(Rd("tb1_J2215")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2215")), "0")
        J2211.Text = IIf(Not IsDBNull(Rd("tb1_J2211")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2211")), "0")
        J2212.Text = IIf(Not IsDBNull(Rd("tb1_J2212")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2212")), "0")
        J2217.Text = IIf(Not IsDBNull(Rd("tb1_J2217")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2217")), "0")
        J2218.Text = IIf(Not IsDBNull(Rd("tb1_J2218")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2218")), "0")
        ' From here every column comes from the tb2_ side of the row. The J3040xx groups below
        ' hold the same seven fields as the J2040xx groups, in a different order: the text field
        ' first and the four-decimal 44 field near the end.
        J3021.Text = IIf(Not IsDBNull(Rd("tb2_J3021")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3021")), "0")
        J3031.Text = IIf(Not IsDBNull(Rd("tb2_J3031")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3031")), "0")
        J304001.Text = IIf(Not IsDBNull(Rd("tb2_J304001")), Rd("tb2_J304001"), "")
        J304101.Text = IIf(Not IsDBNull(Rd("tb2_J304101")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304101")), "0")
        J304201.Text = IIf(Not IsDBNull(Rd("tb2_J304201")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304201")), "0")
        J304701.Text = IIf(Not IsDBNull(Rd("tb2_J304701")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304701")), "0")
        J304801.Text = IIf(Not IsDBNull(Rd("tb2_J304801")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304801")), "0")
        J304401.Text = IIf(Not IsDBNull(Rd("tb2_J304401")), String.Format("{0:##0.0000}", Rd("tb2_J304401")), "0")
        J304501.Text = IIf(Not IsDBNull(Rd("tb2_J304501")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304501")), "0")
        J304002.Text = IIf(Not IsDBNull(Rd("tb2_J304002")), Rd("tb2_J304002"), "")
        J304102.Text = IIf(Not IsDBNull(Rd("tb2_J304102")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304102")), "0")
        J304202.Text = IIf(Not IsDBNull(Rd("tb2_J304202")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304202")), "0")
        J304702.Text = IIf(Not IsDBNull(Rd("tb2_J304702")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304702")), "0")
        J304802.Text = IIf(Not IsDBNull(Rd("tb2_J304802")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304802")), "0")
        J304402.Text = IIf(Not IsDBNull(Rd("tb2_J304402")), String.Format("{0:##0.0000}", Rd("tb2_J304402")), "0")
        J304502.Text = IIf(Not IsDBNull(Rd("tb2_J304502")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304502")), "0")
        J304003.Text = IIf(Not IsDBNull(Rd("tb2_J304003")), Rd("tb2_J304003"), "")
        J304103.Text = IIf(Not IsDBNull(Rd("tb2_J304103")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304103")), "0")
        J304203.Text = IIf(Not IsDBNull(Rd("tb2_J304203")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304203")), "0")
        J304703.Text = IIf(Not IsDBNull(Rd("tb2_J304703")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304703")), "0")
        J304803.Text = IIf(Not IsDBNull(Rd("tb2_J304803")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304803")), "0")
        J304403.Text = IIf(Not IsDBNull(Rd("tb2_J304403")), String.Format("{0:##0.0000}", Rd("tb2_J304403")), "0")
        J304503.Text = IIf(Not IsDBNull(Rd("tb2_J304503")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304503")), "0")
        J304004.Text = IIf(Not IsDBNull(Rd("tb2_J304004")), Rd("tb2_J304004"), "")
        J304104.Text = IIf(Not IsDBNull(Rd("tb2_J304104")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304104")), "0")
        J304204.Text = IIf(Not IsDBNull(Rd("tb2_J304204")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304204")), "0")
        J304704.Text = IIf(Not IsDBNull(Rd("tb2_J304704")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304704")), "0")
        J304804.Text = IIf(Not IsDBNull(Rd("tb2_J304804")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304804")), "0")
        J304404.Text = IIf(Not IsDBNull(Rd("tb2_J304404")), String.Format("{0:##0.0000}", Rd("tb2_J304404")), "0")
        J304504.Text = IIf(Not IsDBNull(Rd("tb2_J304504")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304504")), "0")
        J304005.Text = IIf(Not IsDBNull(Rd("tb2_J304005")), Rd("tb2_J304005"), "")
        J304105.Text = IIf(Not IsDBNull(Rd("tb2_J304105")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304105")), "0")
        J304205.Text = IIf(Not IsDBNull(Rd("tb2_J304205")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304205")), "0")
        J304705.Text = IIf(Not IsDBNull(Rd("tb2_J304705")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304705")), "0")
        J304805.Text = IIf(Not IsDBNull(Rd("tb2_J304805")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304805")), "0")
        J304405.Text = IIf(Not IsDBNull(Rd("tb2_J304405")), String.Format("{0:##0.0000}", Rd("tb2_J304405")), "0")
        J304505.Text = IIf(Not IsDBNull(Rd("tb2_J304505")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304505")), "0")
        J304006.Text = IIf(Not IsDBNull(Rd("tb2_J304006")), Rd("tb2_J304006"), "")
        J304106.Text = IIf(Not IsDBNull(Rd("tb2_J304106")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304106")), "0")
        J304206.Text = IIf(Not IsDBNull(Rd("tb2_J304206")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304206")), "0")
        J304706.Text = IIf(Not IsDBNull(Rd("tb2_J304706")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304706")), "0")
        J304806.Text = IIf(Not IsDBNull(Rd("tb2_J304806")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304806")), "0")
        J304406.Text = IIf(Not IsDBNull(Rd("tb2_J304406")), String.Format("{0:##0.0000}", Rd("tb2_J304406")), "0")
        J304506.Text = IIf(Not IsDBNull(Rd("tb2_J304506")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304506")), "0")
        J304007.Text = IIf(Not IsDBNull(Rd("tb2_J304007")), Rd("tb2_J304007"), "")
        J304107.Text = IIf(Not IsDBNull(Rd("tb2_J304107")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304107")), "0")
        J304207.Text = IIf(Not IsDBNull(Rd("tb2_J304207")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304207")), "0")
        J304707.Text = IIf(Not IsDBNull(Rd("tb2_J304707")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304707")), "0")
        J304807.Text = IIf(Not IsDBNull(Rd("tb2_J304807")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304807")), "0")
        J304407.Text = IIf(Not IsDBNull(Rd("tb2_J304407")), String.Format("{0:##0.0000}", Rd("tb2_J304407")), "0")
        J304507.Text = IIf(Not IsDBNull(Rd("tb2_J304507")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304507")), "0")
        ' The J32xx, J42xx and J52xx amounts all use the grouped-integer pattern. The exceptions
        ' are J5213, J5218 and J5220, which follow with three decimals.
        J3201.Text = IIf(Not IsDBNull(Rd("tb2_J3201")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3201")), "0")
        J3202.Text = IIf(Not IsDBNull(Rd("tb2_J3202")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3202")), "0")
        J3207.Text = IIf(Not IsDBNull(Rd("tb2_J3207")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3207")), "0")
        J3208.Text = IIf(Not IsDBNull(Rd("tb2_J3208")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3208")), "0")
        J3205.Text = IIf(Not IsDBNull(Rd("tb2_J3205")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3205")), "0")
        J3211.Text = IIf(Not IsDBNull(Rd("tb2_J3211")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3211")), "0")
        J3212.Text = IIf(Not IsDBNull(Rd("tb2_J3212")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3212")), "0")
        J3217.Text = IIf(Not IsDBNull(Rd("tb2_J3217")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3217")), "0")
        J3218.Text = IIf(Not IsDBNull(Rd("tb2_J3218")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3218")), "0")
        J3215.Text = IIf(Not IsDBNull(Rd("tb2_J3215")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3215")), "0")
        J4212.Text = IIf(Not IsDBNull(Rd("tb2_J4212")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4212")), "0")
        J4217.Text = IIf(Not IsDBNull(Rd("tb2_J4217")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4217")), "0")
        J4218.Text = IIf(Not IsDBNull(Rd("tb2_J4218")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4218")), "0")
        J5211.Text = IIf(Not IsDBNull(Rd("tb2_J5211")), String.Format("{0:###,###,###,##0}", Rd("tb2_J5211")), "0")
        J5212.Text = IIf(Not IsDBNull(Rd("tb2_J5212")), String.Format("{0:###,###,###,##0}", Rd("tb2_J5212")), "0")
        J5217.Text = IIf(Not IsDBNull(Rd("tb2_J5217")), String.Format("{0:###,###,###,##0}", Rd("tb2_J5217")), "0")
        J5219.Text = IIf(Not IsDBNull(Rd("tb2_J5219")), String.Format("{0:###,###,###,##0}", Rd("tb2_J5219")), "0")
        J5215.Text = IIf(Not IsDBNull(Rd("tb2_J5215")), String.Format("{0:###,###,###,##0}", Rd("tb2_J5215")), "0")
        ' Three fixed decimals without thousands grouping, so 1234.5 becomes "1234.500" and 2
        ' becomes "2.000". As with the four-decimal fields, a DBNull shows as "0".
        J5213.Text = IIf(Not IsDBNull(Rd("tb2_J5213")), String.Format("{0:###0.000}", Rd("tb2_J5213")), "0")
        J5218.Text = IIf(Not IsDBNull(Rd("tb2_J5218")), String.Format("{0:###0.000}", Rd("tb2_J5218")), "0")
        J5220.Text = IIf(Not IsDBNull(Rd("tb2_J5220")), String.Format("{0:###0.000}", Rd("tb2_J5220")), "0")
        ' All three of these controls read tb2_ columns. That includes J2191, whose control name
        ' otherwise resembles the tb1_ fields.
        J2191.Text = IIf(Not IsDBNull(Rd("tb2_J2191")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2191")), "0")
        J3191.Text = IIf(Not IsDBNull(Rd("tb2_J3191")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3191")), "0")
        J5191.Text = IIf(Not IsDBNull(Rd("tb2_J5191")), String.Format("{0:###,###,###,##0}", Rd("tb2_J5191")), "0")

        ' gﾈﾝﾄﾞ is formatted as yyyyMMdd and passed to cm.GetWareki, and the result is joined to
        ' fixed text. The month and day shown in this caption are literal text, not taken from
        ' gﾈﾝﾄﾞ.
        Text002.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年 4月 1日現在被保険者数"
        Text003.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年 3月から"
        Text004.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年 4月 1日"
        ' The If operator short-circuits, unlike the IIf calls above, so Date.Parse runs only when
        ' the column is not DBNull. Under IIf, the parse would also be evaluated for DBNull and
        ' fail. Date.Parse reads the value with the current culture. The parsed date is then
        ' formatted twice: once as yyyyMMdd for cm.GetWareki, and once with 年, 月 and 日 as literal
        ' characters between a two-digit month and day. For example, 5 April gives "年04月05日" after
        ' the cm.GetWareki text. A null column shows a placeholder padded with full-width blanks.
        Text006.Text = If(Not IsDBNull(Rd("tb1_J0012")), _
                    cm.GetWareki(Date.Parse(Rd("tb1_J0012")).ToString("yyyyMMdd")) & Date.Parse(Rd("tb1_J0012")).ToString("年MM月dd日"), _
                    "　　　年　月　日")
        ' Same construction as Text006, applied to tb1_J0021, with the same full-width placeholder
        ' when the column is null.
        Text008.Text = If(Not IsDBNull(Rd("tb1_J0021")), _
                    cm.GetWareki(Date.Parse(Rd("tb1_J0021")).ToString("yyyyMMdd")) & Date.Parse(Rd("tb1_J0021")).ToString("年MM月dd日"), _
                    "　　　年　月　日")
        ' DateAdd with "yyyy" adds one calendar year to gﾈﾝﾄﾞ before it goes to cm.GetWareki.
        ' Together with Text001, the captions therefore span March of gﾈﾝﾄﾞ's year to February of
        ' the following year: a gﾈﾝﾄﾞ in year Y gives the value for Y+1 here.
        Text005.Text = cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年 2月まで"
        ' Text001 receives the same text as Text003, and Text007 the same as Text005, so each pair
        ' always shows an identical span.
        Text001.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年 3月から"
        Text007.Text = cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年 2月まで"

        ' Slot 0 is cleared, and slots 1 and 2 take the UPDCHK columns of the tb1_ and tb2_ sides,
        ' in that order. Code reading the session entry depends on these index positions.
        gupdchk(0) = ""
        gupdchk(1) = Rd("tb1_UPDCHK")
        gupdchk(2) = Rd("tb2_UPDCHK")
        ' The array goes into session under "UpdChk" so that a later request in the same session
        ' can read back the UPDCHK values captured when this row was displayed. This happens only
        ' after every control above has been set, so an exception earlier in the method leaves any
        ' previous session value in place.
        Session("UpdChk") = gupdchk

        ' Reached only when every column read, format and date parse above completed without
        ' throwing.
        Return True

    End Function
End Class
