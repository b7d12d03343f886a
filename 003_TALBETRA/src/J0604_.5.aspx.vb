' Fills a page's labels from one row of an ODBC data reader, then sets year captions and an
' update-check value. Gamen_Set reads each tb1_ column by name, formats non-null values as grouped
' integers or fixed-decimal numbers, and writes "0" for nulls. It then builds captions from gﾈﾝﾄﾞ
' and gﾈﾝﾄﾞ shifted back one or two years, passed as yyyyMMdd text to cm.GetWareki or
' cm.GetWarekiR. Last, it places the row's tb1_UPDCHK into gupdchk and saves that array in
' Session("UpdChk"). The caller must have the reader positioned on a row before calling, or the
' first column read throws.
Imports System.Data.Odbc
Imports System.Math

Partial Public Class J0604画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns True whenever it finishes; a column missing from the reader's result raises an
    ''' exception from the indexer instead of returning False, so the query feeding Rd must select
    ''' every tb1_ column named here plus tb1_UPDCHK.
    ''' </summary>
    Private Function Gamen_Set(Rd As OdbcDataReader) As Boolean
        ' IIf evaluates both branches, so String.Format also runs on DBNull values; the result is
        ' discarded and "0" is shown. The pattern groups thousands and keeps a final digit, so
        ' 1234567 shows as "1,234,567", 0 as "0" and -1500 as "-1,500".
        J5251.Text = IIf(IsDBNull(Rd("tb1_J5251")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5251")), "0")
        J5252.Text = IIf(IsDBNull(Rd("tb1_J5252")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5252")), "0")
        ' Twelve fixed decimals, rounded: 0.1234567890123 shows as "0.123456789012". A null shows
        ' as plain "0", not "0.000000000000", so null and zero rows differ in width.
        J5253.Text = IIf(IsDBNull(Rd("tb1_J5253")) = False, String.Format("{0:0.000000000000}", Rd("tb1_J5253")), "0")
        J5291.Text = IIf(IsDBNull(Rd("tb1_J5291")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5291")), "0")
        J5292.Text = IIf(IsDBNull(Rd("tb1_J5292")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5292")), "0")
        J5293.Text = IIf(IsDBNull(Rd("tb1_J5293")) = False, String.Format("{0:0.000000000000}", Rd("tb1_J5293")), "0")
        J5331.Text = IIf(IsDBNull(Rd("tb1_J5331")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5331")), "0")
        J5332.Text = IIf(IsDBNull(Rd("tb1_J5332")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5332")), "0")
        J5333.Text = IIf(IsDBNull(Rd("tb1_J5333")) = False, String.Format("{0:0.000000000000}", Rd("tb1_J5333")), "0")
        J5441.Text = IIf(IsDBNull(Rd("tb1_J5441")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5441")), "0")
        J5442.Text = IIf(IsDBNull(Rd("tb1_J5442")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5442")), "0")
        J5443.Text = IIf(IsDBNull(Rd("tb1_J5443")) = False, String.Format("{0:0.000000000000}", Rd("tb1_J5443")), "0")

        ' Same grouped integer pattern as the first block; only the columns read differ.
        J5222.Text = IIf(IsDBNull(Rd("tb1_J5222")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5222")), "0")
        J5232.Text = IIf(IsDBNull(Rd("tb1_J5232")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5232")), "0")
        J5242.Text = IIf(IsDBNull(Rd("tb1_J5242")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5242")), "0")

        ' Each label takes the column of the same number with a tb1_ prefix, so adding a field
        ' needs both a label and a selected column.
        J5301.Text = IIf(IsDBNull(Rd("tb1_J5301")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5301")), "0")
        J5302.Text = IIf(IsDBNull(Rd("tb1_J5302")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5302")), "0")
        J5303.Text = IIf(IsDBNull(Rd("tb1_J5303")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5303")), "0")
        J5451.Text = IIf(IsDBNull(Rd("tb1_J5451")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5451")), "0")
        J5452.Text = IIf(IsDBNull(Rd("tb1_J5452")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5452")), "0")
        J5453.Text = IIf(IsDBNull(Rd("tb1_J5453")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5453")), "0")

        J5321.Text = IIf(IsDBNull(Rd("tb1_J5321")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5321")), "0")
        J5322.Text = IIf(IsDBNull(Rd("tb1_J5322")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5322")), "0")
        J5323.Text = IIf(IsDBNull(Rd("tb1_J5323")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5323")), "0")

        J5261.Text = IIf(IsDBNull(Rd("tb1_J5261")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5261")), "0")
        J5262.Text = IIf(IsDBNull(Rd("tb1_J5262")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5262")), "0")
        J5263.Text = IIf(IsDBNull(Rd("tb1_J5263")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5263")), "0")
        J5471.Text = IIf(IsDBNull(Rd("tb1_J5471")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5471")), "0")
        J5472.Text = IIf(IsDBNull(Rd("tb1_J5472")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5472")), "0")
        J5473.Text = IIf(IsDBNull(Rd("tb1_J5473")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5473")), "0")

        J5281.Text = IIf(IsDBNull(Rd("tb1_J5281")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5281")), "0")
        J5282.Text = IIf(IsDBNull(Rd("tb1_J5282")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5282")), "0")
        J5283.Text = IIf(IsDBNull(Rd("tb1_J5283")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5283")), "0")
        J5371.Text = IIf(IsDBNull(Rd("tb1_J5371")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5371")), "0")
        J5372.Text = IIf(IsDBNull(Rd("tb1_J5372")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5372")), "0")
        J5373.Text = IIf(IsDBNull(Rd("tb1_J5373")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5373")), "0")
        J5381.Text = IIf(IsDBNull(Rd("tb1_J5381")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5381")), "0")
        J5382.Text = IIf(IsDBNull(Rd("tb1_J5382")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5382")), "0")
        J5383.Text = IIf(IsDBNull(Rd("tb1_J5383")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5383")), "0")
        J5391.Text = IIf(IsDBNull(Rd("tb1_J5391")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5391")), "0")
        J5392.Text = IIf(IsDBNull(Rd("tb1_J5392")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5392")), "0")
        J5393.Text = IIf(IsDBNull(Rd("tb1_J5393")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5393")), "0")

        J5401.Text = IIf(IsDBNull(Rd("tb1_J5401")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5401")), "0")
        J5402.Text = IIf(IsDBNull(Rd("tb1_J5402")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5402")), "0")
        J5403.Text = IIf(IsDBNull(Rd("tb1_J5403")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5403")), "0")

        J5411.Text = IIf(IsDBNull(Rd("tb1_J5411")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5411")), "0")
        J5412.Text = IIf(IsDBNull(Rd("tb1_J5412")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5412")), "0")
        J5413.Text = IIf(IsDBNull(Rd("tb1_J5413")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5413")), "0")

        J5421.Text = IIf(IsDBNull(Rd("tb1_J5421")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5421")), "0")
        J5422.Text = IIf(IsDBNull(Rd("tb1_J5422")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5422")), "0")
        J5423.Text = IIf(IsDBNull(Rd("tb1_J5423")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5423")), "0")
        ' Single-column entries, still read and formatted like the three-column groups around
        ' them.
        J5501.Text = IIf(IsDBNull(Rd("tb1_J5501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5501")), "0")
        J5511.Text = IIf(IsDBNull(Rd("tb1_J5511")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5511")), "0")
        J5521.Text = IIf(IsDBNull(Rd("tb1_J5521")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5521")), "0")

        J5431.Text = IIf(IsDBNull(Rd("tb1_J5431")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5431")), "0")
        J5432.Text = IIf(IsDBNull(Rd("tb1_J5432")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5432")), "0")
        ' The pair shown as twelve-decimal fractions, formatted and rounded like tb1_J5253.
        J5433.Text = IIf(IsDBNull(Rd("tb1_J5433")) = False, String.Format("{0:0.000000000000}", Rd("tb1_J5433")), "0")
        J5434.Text = IIf(IsDBNull(Rd("tb1_J5434")) = False, String.Format("{0:0.000000000000}", Rd("tb1_J5434")), "0")

        J5531.Text = IIf(IsDBNull(Rd("tb1_J5531")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5531")), "0")
        J5532.Text = IIf(IsDBNull(Rd("tb1_J5532")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5532")), "0")
        ' The only pattern with grouping and five fixed decimals: 12345.678901 shows as
        ' "12,345.67890". A null still shows as "0".
        J5533.Text = IIf(IsDBNull(Rd("tb1_J5533")) = False, String.Format("{0:#,###,##0.00000}", Rd("tb1_J5533")), "0")
        J5534.Text = IIf(IsDBNull(Rd("tb1_J5534")) = False, String.Format("{0:0.000000000000}", Rd("tb1_J5534")), "0")

        J5541.Text = IIf(IsDBNull(Rd("tb1_J5541")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5541")), "0")
        J5551.Text = IIf(IsDBNull(Rd("tb1_J5551")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5551")), "0")
        J5561.Text = IIf(IsDBNull(Rd("tb1_J5561")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J5561")), "0")

        ' 表示年度の設定
        Text003.Text = cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年"
        ' DateAdd keeps month and day while changing the year; a 29 February gﾈﾝﾄﾞ shifted into a
        ' non-leap year becomes 28 February. The date goes to GetWareki as an eight-digit yyyyMMdd
        ' string, with "年" appended to the result.
        Text004.Text = cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年"

        ' Same two-years-back and one-year-back pair as Text003 and Text004, repeated for another
        ' column group.
        Text005.Text = cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年"
        Text006.Text = cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年"

        Text007.Text = cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年"
        Text008.Text = cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年"

        ' Captions for the year of gﾈﾝﾄﾞ itself use GetWareki, with fixed text appended.
        Text021.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度老人保健拠出金"
        Text009.Text = "(" & cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度単年度分)"
        ' Two-years-back captions in parentheses call GetWarekiR rather than GetWareki; every such
        ' caption from here down uses it.
        Text010.Text = "(" & cm.GetWarekiR(DateAdd("yyyy", -2, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年度精算額･調整金額)"

        Text011.Text = "(" & cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度単年度分)"
        Text012.Text = "(" & cm.GetWarekiR(DateAdd("yyyy", -2, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年度精算額･調整金額)"

        Text013.Text = "(" & cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度単年度分)"
        Text014.Text = "(" & cm.GetWarekiR(DateAdd("yyyy", -2, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年度精算額･調整金額)"

        Text015.Text = "(" & cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度単年度分)"
        Text016.Text = "(" & cm.GetWarekiR(DateAdd("yyyy", -2, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年度精算額･調整金額)"

        ' Unlike Text009, Text011, Text013 and Text015, this single-year caption uses GetWarekiR
        ' on gﾈﾝﾄﾞ.
        Text023.Text = "(" & cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度単年度分)"

        '更新用
        gupdchk(0) = ""
        ' Slot 0 is cleared and slot 1 takes the row's raw tb1_UPDCHK value with no null check, so
        ' gupdchk needs at least two elements.
        gupdchk(1) = Rd("tb1_UPDCHK")
        ' Stored in the session so that code running on later requests in the same session can
        ' read this row's check value.
        Session("UpdChk") = gupdchk
        Return True

    End Function

End Class
