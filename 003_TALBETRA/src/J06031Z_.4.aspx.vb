' Fills the controls of this Web Forms page from one row of an ODBC result, so that a form shows
' nine numbered rows of detail plus a set of totals. Gamen_Set copies each tb1_ column into the
' control of the same suffix. Text columns show an empty string when null, and numeric columns are
' formatted and show "0" when null. It then builds period and date captions from the shared gﾈﾝﾄﾞ
' date and derives category captions from text it has just set. Last, it stores the row's
' update-check value in Session so that later requests can compare it. Option Strict Off lets the
' Object values returned by the reader be assigned straight to Text through late binding.
Option Strict Off
Imports System
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.Odbc
Imports Microsoft.Reporting.WebForms
Partial Public Class J06031Z画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Rd must already be positioned on a row by a successful Read, because every column is read by
    ''' name with no check for a current row. A column name missing from the result throws, and the
    ''' exception passes to the caller.
    ''' </summary>
    Private Function Gamen_Set(Rd As OdbcDataReader) As Boolean
        ' IIf evaluates both of its value arguments before choosing one, so the true-branch
        ' expression is built even when the column is DBNull. Only the IsDBNull test decides which
        ' value is used.
        J0012.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, Rd("tb1_J0012"), "")
        J0021.Text = IIf(IsDBNull(Rd("tb1_J0021")) = False, Rd("tb1_J0021"), "")
        J204001.Text = IIf(IsDBNull(Rd("tb1_J204001")) = False, Rd("tb1_J204001"), "")
        ' "{0:###,###,###,##0}" adds group separators and keeps at least one digit. For example,
        ' 1234567 becomes "1,234,567" and 0 becomes "0". A null amount displays as "0", not as an
        ' empty string.
        J204101.Text = IIf(IsDBNull(Rd("tb1_J204101")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204101")), "0")
        ' The text placed in J200101 through J200109 is read back later and passed to cm.割合区分表示.
        ' These assignments must therefore run before the 割合区分 captions are built.
        J200101.Text = IIf(IsDBNull(Rd("tb1_J200101")) = False, Rd("tb1_J200101"), "")
        J204201.Text = IIf(IsDBNull(Rd("tb1_J204201")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204201")), "0")
        J204701.Text = IIf(IsDBNull(Rd("tb1_J204701")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204701")), "0")
        J204801.Text = IIf(IsDBNull(Rd("tb1_J204801")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204801")), "0")
        ' "{0:##0.0000}" always prints four decimals with no group separator. For example, 12.5
        ' becomes "12.5000" and 0.125 becomes "0.1250". A null ratio still shows a bare "0",
        ' without the decimals.
        J204401.Text = IIf(IsDBNull(Rd("tb1_J204401")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204401")), "0")
        J204501.Text = IIf(IsDBNull(Rd("tb1_J204501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204501")), "0")
        ' Each numbered row from 01 to 09 repeats the same column set with the suffix changed. A
        ' new column or format rule must be applied to all nine rows to keep them consistent.
        J204002.Text = IIf(IsDBNull(Rd("tb1_J204002")) = False, Rd("tb1_J204002"), "")
        J204102.Text = IIf(IsDBNull(Rd("tb1_J204102")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204102")), "0")
        J200102.Text = IIf(IsDBNull(Rd("tb1_J200102")) = False, Rd("tb1_J200102"), "")
        J204202.Text = IIf(IsDBNull(Rd("tb1_J204202")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204202")), "0")
        J204702.Text = IIf(IsDBNull(Rd("tb1_J204702")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204702")), "0")
        J204802.Text = IIf(IsDBNull(Rd("tb1_J204802")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204802")), "0")
        J204402.Text = IIf(IsDBNull(Rd("tb1_J204402")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204402")), "0")
        J204502.Text = IIf(IsDBNull(Rd("tb1_J204502")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204502")), "0")
        J204003.Text = IIf(IsDBNull(Rd("tb1_J204003")) = False, Rd("tb1_J204003"), "")
        J204103.Text = IIf(IsDBNull(Rd("tb1_J204103")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204103")), "0")
        J200103.Text = IIf(IsDBNull(Rd("tb1_J200103")) = False, Rd("tb1_J200103"), "")
        J204203.Text = IIf(IsDBNull(Rd("tb1_J204203")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204203")), "0")
        J204703.Text = IIf(IsDBNull(Rd("tb1_J204703")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204703")), "0")
        J204803.Text = IIf(IsDBNull(Rd("tb1_J204803")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204803")), "0")
        J204403.Text = IIf(IsDBNull(Rd("tb1_J204403")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204403")), "0")
        J204503.Text = IIf(IsDBNull(Rd("tb1_J204503")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204503")), "0")
        J204004.Text = IIf(IsDBNull(Rd("tb1_J204004")) = False, Rd("tb1_J204004"), "")
        J204104.Text = IIf(IsDBNull(Rd("tb1_J204104")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204104")), "0")
        J200104.Text = IIf(IsDBNull(Rd("tb1_J200104")) = False, Rd("tb1_J200104"), "")
        J204204.Text = IIf(IsDBNull(Rd("tb1_J204204")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204204")), "0")
        J204704.Text = IIf(IsDBNull(Rd("tb1_J204704")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204704")), "0")
        J204804.Text = IIf(IsDBNull(Rd("tb1_J204804")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204804")), "0")
        J204404.Text = IIf(IsDBNull(Rd("tb1_J204404")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204404")), "0")
        J204504.Text = IIf(IsDBNull(Rd("tb1_J204504")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204504")), "0")
        J204005.Text = IIf(IsDBNull(Rd("tb1_J204005")) = False, Rd("tb1_J204005"), "")
        J204105.Text = IIf(IsDBNull(Rd("tb1_J204105")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204105")), "0")
        J200105.Text = IIf(IsDBNull(Rd("tb1_J200105")) = False, Rd("tb1_J200105"), "")
        J204205.Text = IIf(IsDBNull(Rd("tb1_J204205")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204205")), "0")
        J204705.Text = IIf(IsDBNull(Rd("tb1_J204705")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204705")), "0")
        J204805.Text = IIf(IsDBNull(Rd("tb1_J204805")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204805")), "0")
        J204405.Text = IIf(IsDBNull(Rd("tb1_J204405")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204405")), "0")
        J204505.Text = IIf(IsDBNull(Rd("tb1_J204505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204505")), "0")
        J204006.Text = IIf(IsDBNull(Rd("tb1_J204006")) = False, Rd("tb1_J204006"), "")
        J204106.Text = IIf(IsDBNull(Rd("tb1_J204106")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204106")), "0")
        J200106.Text = IIf(IsDBNull(Rd("tb1_J200106")) = False, Rd("tb1_J200106"), "")
        J204206.Text = IIf(IsDBNull(Rd("tb1_J204206")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204206")), "0")
        J204706.Text = IIf(IsDBNull(Rd("tb1_J204706")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204706")), "0")
        J204806.Text = IIf(IsDBNull(Rd("tb1_J204806")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204806")), "0")
        J204406.Text = IIf(IsDBNull(Rd("tb1_J204406")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204406")), "0")
        J204506.Text = IIf(IsDBNull(Rd("tb1_J204506")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204506")), "0")
        J204007.Text = IIf(IsDBNull(Rd("tb1_J204007")) = False, Rd("tb1_J204007"), "")
        J204107.Text = IIf(IsDBNull(Rd("tb1_J204107")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204107")), "0")
        J200107.Text = IIf(IsDBNull(Rd("tb1_J200107")) = False, Rd("tb1_J200107"), "")
        J204207.Text = IIf(IsDBNull(Rd("tb1_J204207")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204207")), "0")
        J204707.Text = IIf(IsDBNull(Rd("tb1_J204707")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204707")), "0")
        J204807.Text = IIf(IsDBNull(Rd("tb1_J204807")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204807")), "0")
        J204407.Text = IIf(IsDBNull(Rd("tb1_J204407")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204407")), "0")
        J204507.Text = IIf(IsDBNull(Rd("tb1_J204507")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204507")), "0")
        J204008.Text = IIf(IsDBNull(Rd("tb1_J204008")) = False, Rd("tb1_J204008"), "")
        J204108.Text = IIf(IsDBNull(Rd("tb1_J204108")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204108")), "0")
        J200108.Text = IIf(IsDBNull(Rd("tb1_J200108")) = False, Rd("tb1_J200108"), "")
        J204208.Text = IIf(IsDBNull(Rd("tb1_J204208")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204208")), "0")
        J204708.Text = IIf(IsDBNull(Rd("tb1_J204708")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204708")), "0")
        J204808.Text = IIf(IsDBNull(Rd("tb1_J204808")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204808")), "0")
        J204408.Text = IIf(IsDBNull(Rd("tb1_J204408")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204408")), "0")
        J204508.Text = IIf(IsDBNull(Rd("tb1_J204508")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204508")), "0")
        J204009.Text = IIf(IsDBNull(Rd("tb1_J204009")) = False, Rd("tb1_J204009"), "")
        J204109.Text = IIf(IsDBNull(Rd("tb1_J204109")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204109")), "0")
        J200109.Text = IIf(IsDBNull(Rd("tb1_J200109")) = False, Rd("tb1_J200109"), "")
        J204209.Text = IIf(IsDBNull(Rd("tb1_J204209")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204209")), "0")
        J204709.Text = IIf(IsDBNull(Rd("tb1_J204709")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204709")), "0")
        J204809.Text = IIf(IsDBNull(Rd("tb1_J204809")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204809")), "0")
        J204409.Text = IIf(IsDBNull(Rd("tb1_J204409")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204409")), "0")
        J204509.Text = IIf(IsDBNull(Rd("tb1_J204509")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204509")), "0")

        ' These totals use the same grouped integer format as the per-row amounts and also fall
        ' back to "0" when null.
        J2201.Text = IIf(IsDBNull(Rd("tb1_J2201")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2201")), "0")
        J2202.Text = IIf(IsDBNull(Rd("tb1_J2202")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2202")), "0")
        J2207.Text = IIf(IsDBNull(Rd("tb1_J2207")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2207")), "0")
        J2208.Text = IIf(IsDBNull(Rd("tb1_J2208")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2208")), "0")
        J2205.Text = IIf(IsDBNull(Rd("tb1_J2205")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2205")), "0")

        ' gﾈﾝﾄﾞ is a page-level date that is not read from Rd, so it must already hold a value
        ' when this method runs. Its eight-digit yyyyMMdd form is what cm.GetWareki receives here
        ' and in the two following captions.
        Text001.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年 3月から"
        Text002.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年 4月 1日"
        ' DateAdd("yyyy", 1, …) moves gﾈﾝﾄﾞ forward by one calendar year. The closing caption
        ' therefore names the year after the one in the opening caption, and the whole period runs
        ' from March to February of the next year.
        Text003.Text = cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年 2月まで"

        ' If, unlike IIf, evaluates only the branch it chooses, so Date.Parse never receives a
        ' DBNull value here. The caption joins the GetWareki text for the full date with the month
        ' and day formatted as "年MM月dd日". A null date shows a blank placeholder of the same shape.
        Text004.Text = If(IsDBNull(Rd("tb1_J0012")) = False, cm.GetWareki(Date.Parse(Rd("tb1_J0012")).ToString("yyyyMMdd")) & Date.Parse(Rd("tb1_J0012")).ToString("年MM月dd日"), "    　年　月　日")
        ' Same construction as the previous caption, applied to tb1_J0021, the date that is also
        ' shown raw in J0021.
        Text006.Text = If(IsDBNull(Rd("tb1_J0021")) = False, cm.GetWareki(Date.Parse(Rd("tb1_J0021")).ToString("yyyyMMdd")) & Date.Parse(Rd("tb1_J0021")).ToString("年MM月dd日"), "    　年　月　日")

        割合区分01.Text = cm.割合区分表示(J200101.Text)
        割合区分02.Text = cm.割合区分表示(J200102.Text)
        割合区分03.Text = cm.割合区分表示(J200103.Text)
        割合区分04.Text = cm.割合区分表示(J200104.Text)
        割合区分05.Text = cm.割合区分表示(J200105.Text)
        割合区分06.Text = cm.割合区分表示(J200106.Text)
        割合区分07.Text = cm.割合区分表示(J200107.Text)
        割合区分08.Text = cm.割合区分表示(J200108.Text)
        割合区分09.Text = cm.割合区分表示(J200109.Text)

        ' gupdchk is shared state held outside this method. Slot 0 is cleared and slot 1 receives
        ' the row's update-check value, so no slot 0 value left over from an earlier load remains.
        gupdchk(0) = ""                            ''     他端末更新チェック
        ' Unlike the display columns, tb1_UPDCHK is assigned without an IsDBNull test.
        gupdchk(1) = Rd("tb1_UPDCHK")
        ' Session keeps a reference to the gupdchk array under "UpdChk". Other code in the session
        ' can then read the value captured at load time and compare it when the row is saved.
        Session("UpdChk") = gupdchk

        ' No path in the body sets the result to False. The function either returns True or ends
        ' with an exception raised while reading or converting a column.
        Gamen_Set = True

    End Function

End Class
