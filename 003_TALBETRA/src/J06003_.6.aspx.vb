' Copies one already-positioned row of an ODBC data reader into the page's text controls and then
' records that row's update-check values in session state. Each numeric column is turned into
' display text with String.Format: amounts get digit grouping and no decimals, and rates get four
' decimal places. Database nulls become "0" for numeric controls and an empty string for the text
' controls. Columns prefixed tb1_ fill the J1 and J2 control groups, and tb2_ columns fill J3, J4,
' J5 and the J?191 controls. The class-level array gupdchk is overwritten from the same row and
' stored under the session key "UpdChk", so the reader must still be open on that row when this
' runs.
Option Explicit On
Imports System.Data.Odbc
Imports Microsoft.Reporting.WebForms

Partial Public Class J06003画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' 会計済額更新検索画面HTMLの選択データ取得
    ''' </summary>
    ''' <param name="Rd">会計済額更新検索データ(対象データ)</param>
    ''' <returns>True：該当データあり　False：該当データなし</returns>
    ''' <remarks>検索されたデータを、コードマスター、関連マスターと突合
    ''' 表示名称を取得する</remarks>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        '取得したデータをセット
        J1021.Text = IIf(IsDBNull(Rd("tb1_J1021")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J1021")), "0")
        ' Amount pattern used throughout: IIf evaluates both branches, so String.Format also runs
        ' on DBNull (yielding an empty string) before the "0" fallback is chosen. For example,
        ' 1234567 becomes "1,234,567" and 0 becomes "0", because the final placeholder is 0.
        ' Grouping repeats past the pattern, so 12345678901234 becomes "12,345,678,901,234", and
        ' -1234 becomes "-1,234". The separator characters come from the current thread culture.
        J1031.Text = IIf(IsDBNull(Rd("tb1_J1031")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J1031")), "0")
        ' Text columns are copied as they come, with no formatting. A null becomes "" rather than
        ' "0", so an empty cell here means a missing value. IIf returns Object, so assigning it to
        ' Text depends on implicit conversion being allowed in this file.
        J104001.Text = IIf(IsDBNull(Rd("tb1_J104001")) = False, Rd("tb1_J104001"), "")
        ' First line of the J1 detail block: each numbered line nn has four controls, J1040nn
        ' (text), J1041nn (amount), J1044nn (rate) and J1045nn (amount), each read from the column
        ' of the same name with the tb1_ prefix.
        J104101.Text = IIf(IsDBNull(Rd("tb1_J104101")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104101")), "0")
        ' Rate format "##0.0000" always prints four decimals and has no grouping: 12.5 becomes
        ' "12.5000", 1.23456 rounds to "1.2346", and 1234.5 becomes "1234.5000". A null gives "0",
        ' not "0.0000", so the two cases look different on screen.
        J104401.Text = IIf(IsDBNull(Rd("tb1_J104401")) = False, String.Format("{0:##0.0000}", Rd("tb1_J104401")), "0")
        J104501.Text = IIf(IsDBNull(Rd("tb1_J104501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104501")), "0")
        J104002.Text = IIf(IsDBNull(Rd("tb1_J104002")) = False, Rd("tb1_J104002"), "")
        J104102.Text = IIf(IsDBNull(Rd("tb1_J104102")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104102")), "0")
        J104402.Text = IIf(IsDBNull(Rd("tb1_J104402")) = False, String.Format("{0:##0.0000}", Rd("tb1_J104402")), "0")
        J104502.Text = IIf(IsDBNull(Rd("tb1_J104502")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104502")), "0")
        J104003.Text = IIf(IsDBNull(Rd("tb1_J104003")) = False, Rd("tb1_J104003"), "")
        J104103.Text = IIf(IsDBNull(Rd("tb1_J104103")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104103")), "0")
        J104403.Text = IIf(IsDBNull(Rd("tb1_J104403")) = False, String.Format("{0:##0.0000}", Rd("tb1_J104403")), "0")
        J104503.Text = IIf(IsDBNull(Rd("tb1_J104503")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104503")), "0")
        J104004.Text = IIf(IsDBNull(Rd("tb1_J104004")) = False, Rd("tb1_J104004"), "")
        J104104.Text = IIf(IsDBNull(Rd("tb1_J104104")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104104")), "0")
        J104404.Text = IIf(IsDBNull(Rd("tb1_J104404")) = False, String.Format("{0:##0.0000}", Rd("tb1_J104404")), "0")
        J104504.Text = IIf(IsDBNull(Rd("tb1_J104504")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104504")), "0")
        J104005.Text = IIf(IsDBNull(Rd("tb1_J104005")) = False, Rd("tb1_J104005"), "")
        J104105.Text = IIf(IsDBNull(Rd("tb1_J104105")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104105")), "0")
        J104405.Text = IIf(IsDBNull(Rd("tb1_J104405")) = False, String.Format("{0:##0.0000}", Rd("tb1_J104405")), "0")
        J104505.Text = IIf(IsDBNull(Rd("tb1_J104505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104505")), "0")
        J104006.Text = IIf(IsDBNull(Rd("tb1_J104006")) = False, Rd("tb1_J104006"), "")
        J104106.Text = IIf(IsDBNull(Rd("tb1_J104106")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104106")), "0")
        J104406.Text = IIf(IsDBNull(Rd("tb1_J104406")) = False, String.Format("{0:##0.0000}", Rd("tb1_J104406")), "0")
        J104506.Text = IIf(IsDBNull(Rd("tb1_J104506")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104506")), "0")
        J104007.Text = IIf(IsDBNull(Rd("tb1_J104007")) = False, Rd("tb1_J104007"), "")
        J104107.Text = IIf(IsDBNull(Rd("tb1_J104107")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104107")), "0")
        J104407.Text = IIf(IsDBNull(Rd("tb1_J104407")) = False, String.Format("{0:##0.0000}", Rd("tb1_J104407")), "0")
        J104507.Text = IIf(IsDBNull(Rd("tb1_J104507")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104507")), "0")
        J104008.Text = IIf(IsDBNull(Rd("tb1_J104008")) = False, Rd("tb1_J104008"), "")
        J104108.Text = IIf(IsDBNull(Rd("tb1_J104108")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104108")), "0")
        J104408.Text = IIf(IsDBNull(Rd("tb1_J104408")) = False, String.Format("{0:##0.0000}", Rd("tb1_J104408")), "0")
        J104508.Text = IIf(IsDBNull(Rd("tb1_J104508")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104508")), "0")
        J104009.Text = IIf(IsDBNull(Rd("tb1_J104009")) = False, Rd("tb1_J104009"), "")
        J104109.Text = IIf(IsDBNull(Rd("tb1_J104109")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104109")), "0")
        J104409.Text = IIf(IsDBNull(Rd("tb1_J104409")) = False, String.Format("{0:##0.0000}", Rd("tb1_J104409")), "0")
        J104509.Text = IIf(IsDBNull(Rd("tb1_J104509")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104509")), "0")
        J104010.Text = IIf(IsDBNull(Rd("tb1_J104010")) = False, Rd("tb1_J104010"), "")
        J104110.Text = IIf(IsDBNull(Rd("tb1_J104110")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104110")), "0")
        J104410.Text = IIf(IsDBNull(Rd("tb1_J104410")) = False, String.Format("{0:##0.0000}", Rd("tb1_J104410")), "0")
        J104510.Text = IIf(IsDBNull(Rd("tb1_J104510")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104510")), "0")
        J104011.Text = IIf(IsDBNull(Rd("tb1_J104011")) = False, Rd("tb1_J104011"), "")
        J104111.Text = IIf(IsDBNull(Rd("tb1_J104111")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104111")), "0")
        J104411.Text = IIf(IsDBNull(Rd("tb1_J104411")) = False, String.Format("{0:##0.0000}", Rd("tb1_J104411")), "0")
        J104511.Text = IIf(IsDBNull(Rd("tb1_J104511")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104511")), "0")
        J104012.Text = IIf(IsDBNull(Rd("tb1_J104012")) = False, Rd("tb1_J104012"), "")
        J104112.Text = IIf(IsDBNull(Rd("tb1_J104112")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104112")), "0")
        J104412.Text = IIf(IsDBNull(Rd("tb1_J104412")) = False, String.Format("{0:##0.0000}", Rd("tb1_J104412")), "0")
        J104512.Text = IIf(IsDBNull(Rd("tb1_J104512")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104512")), "0")
        J104013.Text = IIf(IsDBNull(Rd("tb1_J104013")) = False, Rd("tb1_J104013"), "")
        J104113.Text = IIf(IsDBNull(Rd("tb1_J104113")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104113")), "0")
        J104413.Text = IIf(IsDBNull(Rd("tb1_J104413")) = False, String.Format("{0:##0.0000}", Rd("tb1_J104413")), "0")
        J104513.Text = IIf(IsDBNull(Rd("tb1_J104513")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104513")), "0")
        J104014.Text = IIf(IsDBNull(Rd("tb1_J104014")) = False, Rd("tb1_J104014"), "")
        J104114.Text = IIf(IsDBNull(Rd("tb1_J104114")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104114")), "0")
        J104414.Text = IIf(IsDBNull(Rd("tb1_J104414")) = False, String.Format("{0:##0.0000}", Rd("tb1_J104414")), "0")
        J104514.Text = IIf(IsDBNull(Rd("tb1_J104514")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104514")), "0")
        J104015.Text = IIf(IsDBNull(Rd("tb1_J104015")) = False, Rd("tb1_J104015"), "")
        J104115.Text = IIf(IsDBNull(Rd("tb1_J104115")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104115")), "0")
        J104415.Text = IIf(IsDBNull(Rd("tb1_J104415")) = False, String.Format("{0:##0.0000}", Rd("tb1_J104415")), "0")
        J104515.Text = IIf(IsDBNull(Rd("tb1_J104515")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104515")), "0")
        ' Four single J1 amounts that follow the fifteen detail lines. They use the same amount
        ' format and "0" fallback as the detail amounts.
        J1201.Text = IIf(IsDBNull(Rd("tb1_J1201")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J1201")), "0")
        J1205.Text = IIf(IsDBNull(Rd("tb1_J1205")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J1205")), "0")
        J1211.Text = IIf(IsDBNull(Rd("tb1_J1211")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J1211")), "0")
        J1215.Text = IIf(IsDBNull(Rd("tb1_J1215")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J1215")), "0")
        ' The J2 group begins. Its column names still carry the tb1_ prefix, so J1 and J2 both
        ' come from the first table side of the row.
        J2021.Text = IIf(IsDBNull(Rd("tb1_J2021")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2021")), "0")
        J2031.Text = IIf(IsDBNull(Rd("tb1_J2031")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2031")), "0")
        J204001.Text = IIf(IsDBNull(Rd("tb1_J204001")) = False, Rd("tb1_J204001"), "")
        J204101.Text = IIf(IsDBNull(Rd("tb1_J204101")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204101")), "0")
        J204401.Text = IIf(IsDBNull(Rd("tb1_J204401")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204401")), "0")
        J204501.Text = IIf(IsDBNull(Rd("tb1_J204501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204501")), "0")
        J204002.Text = IIf(IsDBNull(Rd("tb1_J204002")) = False, Rd("tb1_J204002"), "")
        J204102.Text = IIf(IsDBNull(Rd("tb1_J204102")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204102")), "0")
        J204402.Text = IIf(IsDBNull(Rd("tb1_J204402")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204402")), "0")
        J204502.Text = IIf(IsDBNull(Rd("tb1_J204502")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204502")), "0")
        J204003.Text = IIf(IsDBNull(Rd("tb1_J204003")) = False, Rd("tb1_J204003"), "")
        J204103.Text = IIf(IsDBNull(Rd("tb1_J204103")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204103")), "0")
        J204403.Text = IIf(IsDBNull(Rd("tb1_J204403")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204403")), "0")
        J204503.Text = IIf(IsDBNull(Rd("tb1_J204503")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204503")), "0")
        J204004.Text = IIf(IsDBNull(Rd("tb1_J204004")) = False, Rd("tb1_J204004"), "")
        J204104.Text = IIf(IsDBNull(Rd("tb1_J204104")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204104")), "0")
        J204404.Text = IIf(IsDBNull(Rd("tb1_J204404")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204404")), "0")
        J204504.Text = IIf(IsDBNull(Rd("tb1_J204504")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204504")), "0")
        J204005.Text = IIf(IsDBNull(Rd("tb1_J204005")) = False, Rd("tb1_J204005"), "")
        J204105.Text = IIf(IsDBNull(Rd("tb1_J204105")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204105")), "0")
        J204405.Text = IIf(IsDBNull(Rd("tb1_J204405")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204405")), "0")
        J204505.Text = IIf(IsDBNull(Rd("tb1_J204505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204505")), "0")
        J204006.Text = IIf(IsDBNull(Rd("tb1_J204006")) = False, Rd("tb1_J204006"), "")
        J204106.Text = IIf(IsDBNull(Rd("tb1_J204106")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204106")), "0")
        J204406.Text = IIf(IsDBNull(Rd("tb1_J204406")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204406")), "0")
        J204506.Text = IIf(IsDBNull(Rd("tb1_J204506")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204506")), "0")
        J204007.Text = IIf(IsDBNull(Rd("tb1_J204007")) = False, Rd("tb1_J204007"), "")
        J204107.Text = IIf(IsDBNull(Rd("tb1_J204107")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204107")), "0")
        J204407.Text = IIf(IsDBNull(Rd("tb1_J204407")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204407")), "0")
        J204507.Text = IIf(IsDBNull(Rd("tb1_J204507")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204507")), "0")
        J204008.Text = IIf(IsDBNull(Rd("tb1_J204008")) = False, Rd("tb1_J204008"), "")
        J204108.Text = IIf(IsDBNull(Rd("tb1_J204108")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204108")), "0")
        J204408.Text = IIf(IsDBNull(Rd("tb1_J204408")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204408")), "0")
        J204508.Text = IIf(IsDBNull(Rd("tb1_J204508")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204508")), "0")
        J204009.Text = IIf(IsDBNull(Rd("tb1_J204009")) = False, Rd("tb1_J204009"), "")
        J204109.Text = IIf(IsDBNull(Rd("tb1_J204109")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204109")), "0")
        J204409.Text = IIf(IsDBNull(Rd("tb1_J204409")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204409")), "0")
        J204509.Text = IIf(IsDBNull(Rd("tb1_J204509")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204509")), "0")
        ' Four J2 amounts after the detail lines, with the same suffixes (201, 205, 211, 215) as
        ' the J1 set above.
        J2201.Text = IIf(IsDBNull(Rd("tb1_J2201")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2201")), "0")
        J2205.Text = IIf(IsDBNull(Rd("tb1_J2205")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2205")), "0")
        J2211.Text = IIf(IsDBNull(Rd("tb1_J2211")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2211")), "0")
        J2215.Text = IIf(IsDBNull(Rd("tb1_J2215")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2215")), "0")
        ' From here on, columns carry the tb2_ prefix. The J3 group and everything after it read
        ' from the second table side of the row.
        J3021.Text = IIf(IsDBNull(Rd("tb2_J3021")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3021")), "0")
        J3031.Text = IIf(IsDBNull(Rd("tb2_J3031")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3031")), "0")
        ' The J3 detail block has nine lines with the same four-control layout; text values keep
        ' the "" fallback.
        J304001.Text = IIf(IsDBNull(Rd("tb2_J304001")) = False, Rd("tb2_J304001"), "")
        J304101.Text = IIf(IsDBNull(Rd("tb2_J304101")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304101")), "0")
        J304401.Text = IIf(IsDBNull(Rd("tb2_J304401")) = False, String.Format("{0:##0.0000}", Rd("tb2_J304401")), "0")
        J304501.Text = IIf(IsDBNull(Rd("tb2_J304501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304501")), "0")
        J304002.Text = IIf(IsDBNull(Rd("tb2_J304002")) = False, Rd("tb2_J304002"), "")
        J304102.Text = IIf(IsDBNull(Rd("tb2_J304102")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304102")), "0")
        J304402.Text = IIf(IsDBNull(Rd("tb2_J304402")) = False, String.Format("{0:##0.0000}", Rd("tb2_J304402")), "0")
        J304502.Text = IIf(IsDBNull(Rd("tb2_J304502")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304502")), "0")
        J304003.Text = IIf(IsDBNull(Rd("tb2_J304003")) = False, Rd("tb2_J304003"), "")
        J304103.Text = IIf(IsDBNull(Rd("tb2_J304103")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304103")), "0")
        J304403.Text = IIf(IsDBNull(Rd("tb2_J304403")) = False, String.Format("{0:##0.0000}", Rd("tb2_J304403")), "0")
        J304503.Text = IIf(IsDBNull(Rd("tb2_J304503")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304503")), "0")
        J304004.Text = IIf(IsDBNull(Rd("tb2_J304004")) = False, Rd("tb2_J304004"), "")
        J304104.Text = IIf(IsDBNull(Rd("tb2_J304104")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304104")), "0")
        J304404.Text = IIf(IsDBNull(Rd("tb2_J304404")) = False, String.Format("{0:##0.0000}", Rd("tb2_J304404")), "0")
        J304504.Text = IIf(IsDBNull(Rd("tb2_J304504")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304504")), "0")
        J304005.Text = IIf(IsDBNull(Rd("tb2_J304005")) = False, Rd("tb2_J304005"), "")
        J304105.Text = IIf(IsDBNull(Rd("tb2_J304105")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304105")), "0")
        J304405.Text = IIf(IsDBNull(Rd("tb2_J304405")) = False, String.Format("{0:##0.0000}", Rd("tb2_J304405")), "0")
        J304505.Text = IIf(IsDBNull(Rd("tb2_J304505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304505")), "0")
        J304006.Text = IIf(IsDBNull(Rd("tb2_J304006")) = False, Rd("tb2_J304006"), "")
        J304106.Text = IIf(IsDBNull(Rd("tb2_J304106")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304106")), "0")
        J304406.Text = IIf(IsDBNull(Rd("tb2_J304406")) = False, String.Format("{0:##0.0000}", Rd("tb2_J304406")), "0")
        J304506.Text = IIf(IsDBNull(Rd("tb2_J304506")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304506")), "0")
        J304007.Text = IIf(IsDBNull(Rd("tb2_J304007")) = False, Rd("tb2_J304007"), "")
        J304107.Text = IIf(IsDBNull(Rd("tb2_J304107")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304107")), "0")
        J304407.Text = IIf(IsDBNull(Rd("tb2_J304407")) = False, String.Format("{0:##0.0000}", Rd("tb2_J304407")), "0")
        J304507.Text = IIf(IsDBNull(Rd("tb2_J304507")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304507")), "0")
        J304008.Text = IIf(IsDBNull(Rd("tb2_J304008")) = False, Rd("tb2_J304008"), "")
        J304108.Text = IIf(IsDBNull(Rd("tb2_J304108")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304108")), "0")
        J304408.Text = IIf(IsDBNull(Rd("tb2_J304408")) = False, String.Format("{0:##0.0000}", Rd("tb2_J304408")), "0")
        J304508.Text = IIf(IsDBNull(Rd("tb2_J304508")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304508")), "0")
        J304009.Text = IIf(IsDBNull(Rd("tb2_J304009")) = False, Rd("tb2_J304009"), "")
        J304109.Text = IIf(IsDBNull(Rd("tb2_J304109")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304109")), "0")
        J304409.Text = IIf(IsDBNull(Rd("tb2_J304409")) = False, String.Format("{0:##0.0000}", Rd("tb2_J304409")), "0")
        J304509.Text = IIf(IsDBNull(Rd("tb2_J304509")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304509")), "0")
        ' Four J3 amounts after the detail lines, with the same suffixes as the J1 and J2 sets.
        J3201.Text = IIf(IsDBNull(Rd("tb2_J3201")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3201")), "0")
        J3205.Text = IIf(IsDBNull(Rd("tb2_J3205")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3205")), "0")
        J3211.Text = IIf(IsDBNull(Rd("tb2_J3211")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3211")), "0")
        J3215.Text = IIf(IsDBNull(Rd("tb2_J3215")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3215")), "0")
        ' The J4 group begins, also read from tb2_ columns, with nine detail lines after these two
        ' leading amounts.
        J4021.Text = IIf(IsDBNull(Rd("tb2_J4021")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4021")), "0")
        J4031.Text = IIf(IsDBNull(Rd("tb2_J4031")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4031")), "0")
        J404001.Text = IIf(IsDBNull(Rd("tb2_J404001")) = False, Rd("tb2_J404001"), "")
        J404101.Text = IIf(IsDBNull(Rd("tb2_J404101")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J404101")), "0")
        J404401.Text = IIf(IsDBNull(Rd("tb2_J404401")) = False, String.Format("{0:##0.0000}", Rd("tb2_J404401")), "0")
        J404501.Text = IIf(IsDBNull(Rd("tb2_J404501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J404501")), "0")
        J404002.Text = IIf(IsDBNull(Rd("tb2_J404002")) = False, Rd("tb2_J404002"), "")
        J404102.Text = IIf(IsDBNull(Rd("tb2_J404102")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J404102")), "0")
        J404402.Text = IIf(IsDBNull(Rd("tb2_J404402")) = False, String.Format("{0:##0.0000}", Rd("tb2_J404402")), "0")
        J404502.Text = IIf(IsDBNull(Rd("tb2_J404502")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J404502")), "0")
        J404003.Text = IIf(IsDBNull(Rd("tb2_J404003")) = False, Rd("tb2_J404003"), "")
        J404103.Text = IIf(IsDBNull(Rd("tb2_J404103")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J404103")), "0")
        J404403.Text = IIf(IsDBNull(Rd("tb2_J404403")) = False, String.Format("{0:##0.0000}", Rd("tb2_J404403")), "0")
        J404503.Text = IIf(IsDBNull(Rd("tb2_J404503")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J404503")), "0")
        J404004.Text = IIf(IsDBNull(Rd("tb2_J404004")) = False, Rd("tb2_J404004"), "")
        J404104.Text = IIf(IsDBNull(Rd("tb2_J404104")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J404104")), "0")
        J404404.Text = IIf(IsDBNull(Rd("tb2_J404404")) = False, String.Format("{0:##0.0000}", Rd("tb2_J404404")), "0")
        J404504.Text = IIf(IsDBNull(Rd("tb2_J404504")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J404504")), "0")
        J404005.Text = IIf(IsDBNull(Rd("tb2_J404005")) = False, Rd("tb2_J404005"), "")
        J404105.Text = IIf(IsDBNull(Rd("tb2_J404105")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J404105")), "0")
        J404405.Text = IIf(IsDBNull(Rd("tb2_J404405")) = False, String.Format("{0:##0.0000}", Rd("tb2_J404405")), "0")
        J404505.Text = IIf(IsDBNull(Rd("tb2_J404505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J404505")), "0")
        J404006.Text = IIf(IsDBNull(Rd("tb2_J404006")) = False, Rd("tb2_J404006"), "")
        J404106.Text = IIf(IsDBNull(Rd("tb2_J404106")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J404106")), "0")
        J404406.Text = IIf(IsDBNull(Rd("tb2_J404406")) = False, String.Format("{0:##0.0000}", Rd("tb2_J404406")), "0")
        J404506.Text = IIf(IsDBNull(Rd("tb2_J404506")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J404506")), "0")
        J404007.Text = IIf(IsDBNull(Rd("tb2_J404007")) = False, Rd("tb2_J404007"), "")
        J404107.Text = IIf(IsDBNull(Rd("tb2_J404107")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J404107")), "0")
        J404407.Text = IIf(IsDBNull(Rd("tb2_J404407")) = False, String.Format("{0:##0.0000}", Rd("tb2_J404407")), "0")
        J404507.Text = IIf(IsDBNull(Rd("tb2_J404507")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J404507")), "0")
        J404008.Text = IIf(IsDBNull(Rd("tb2_J404008")) = False, Rd("tb2_J404008"), "")
        J404108.Text = IIf(IsDBNull(Rd("tb2_J404108")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J404108")), "0")
        J404408.Text = IIf(IsDBNull(Rd("tb2_J404408")) = False, String.Format("{0:##0.0000}", Rd("tb2_J404408")), "0")
        J404508.Text = IIf(IsDBNull(Rd("tb2_J404508")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J404508")), "0")
        J404009.Text = IIf(IsDBNull(Rd("tb2_J404009")) = False, Rd("tb2_J404009"), "")
        J404109.Text = IIf(IsDBNull(Rd("tb2_J404109")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J404109")), "0")
        J404409.Text = IIf(IsDBNull(Rd("tb2_J404409")) = False, String.Format("{0:##0.0000}", Rd("tb2_J404409")), "0")
        J404509.Text = IIf(IsDBNull(Rd("tb2_J404509")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J404509")), "0")
        ' Four J4 amounts after the detail lines, matching the earlier groups' suffixes.
        J4201.Text = IIf(IsDBNull(Rd("tb2_J4201")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4201")), "0")
        J4205.Text = IIf(IsDBNull(Rd("tb2_J4205")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4205")), "0")
        J4211.Text = IIf(IsDBNull(Rd("tb2_J4211")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4211")), "0")
        J4215.Text = IIf(IsDBNull(Rd("tb2_J4215")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4215")), "0")
        ' J5 has no detail lines or 201/205 amounts here; only its 211 and 215 amounts are set.
        J5211.Text = IIf(IsDBNull(Rd("tb2_J5211")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J5211")), "0")
        J5215.Text = IIf(IsDBNull(Rd("tb2_J5215")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J5215")), "0")
        ' The 191 amounts for all five groups, J1 to J5, are read from tb2_ columns, even for J1
        ' and J2, whose other values came from tb1_.
        J1191.Text = IIf(IsDBNull(Rd("tb2_J1191")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1191")), "0")
        J2191.Text = IIf(IsDBNull(Rd("tb2_J2191")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2191")), "0")
        J3191.Text = IIf(IsDBNull(Rd("tb2_J3191")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3191")), "0")
        J4191.Text = IIf(IsDBNull(Rd("tb2_J4191")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4191")), "0")
        ' J5191 is the last display control filled. Everything after this deals with update-check
        ' state, not display.
        J5191.Text = IIf(IsDBNull(Rd("tb2_J5191")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J5191")), "0")

        ' Slot 0 of the update-check array is cleared to an empty string. Only slots 1 and 2 take
        ' values from the row.
        gupdchk(0) = ""
        ' The tb1_ update-check value is stored as read. It has no DBNull check, unlike the
        ' display columns, so it holds whatever the reader returns.
        gupdchk(1) = Rd("tb1_UPDCHK")
        ' Slot 2 holds the tb2_ update-check value, matching how the display columns are split
        ' between the two prefixes.
        gupdchk(2) = Rd("tb2_UPDCHK")

        ' Storing the array in Session keeps the update-check values after this request ends,
        ' under the key "UpdChk", where other code handling the same user session can read them.
        Session("UpdChk") = gupdchk

        ' The method returns True when it reaches this point. A missing column or failed read
        ' raises an exception before the return instead of producing False.
        Return True
    End Function

End Class
