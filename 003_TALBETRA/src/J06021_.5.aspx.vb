' Fills the controls of an ASP.NET page from one ODBC result row that holds two records side by
' side: columns prefixed tb1_ feed the first results year and columns prefixed tb2_ feed the
' second. Each value is copied into a control's Text. Counts are shown with thousands separators,
' rates with four decimals, and name fields as stored, while database nulls become "0" or an empty
' string. Once the figures are in place, period labels are built from gﾈﾝﾄﾞ and ratio-category
' labels are derived from texts already placed in the J2001xx controls. The two records' UPDCHK
' values are then saved in session for a later exclusive-update check.
Imports System.Web.UI

Partial Public Class J06021画
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Reads only the current row of the OdbcDataReader and never advances or closes it, so the
    ''' caller must have called Read first and keeps ownership of the reader. A column name the
    ''' query does not return makes the reader's indexer throw, which stops the fill partway and
    ''' leaves the controls set so far already filled.
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As System.Data.Odbc.OdbcDataReader) As Boolean

        '-----------------------------------------------------------------------------------
        '実績年度１年目(1) 
        '-----------------------------------------------------------------------------------
        J1021.Text = IIf(Not IsDBNull(Rd("tb1_J1021")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1021")), "0")                       '(1)経済的非行等
        ' IIf is an ordinary function, so both the formatted value and the fallback are evaluated
        ' before the choice is made. The column is therefore read twice, and String.Format runs on
        ' the raw value even when it is DBNull, with only the chosen result kept. The grouped
        ' pattern forces at least one digit: 1234567 shows as "1,234,567", 0 as "0" and -1500 as
        ' "-1,500".
        J1031.Text = IIf(Not IsDBNull(Rd("tb1_J1031")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1031")), "0")                       '(2)情緒不安定等

        'その他経済的非行等
        J104001.Text = IIf(Not IsDBNull(Rd("tb1_J104001")), Rd("tb1_J104001"), "")
        ' 人員 counts use the same grouped integer pattern, so a null count shows as "0" rather than
        ' an empty cell.
        J104101.Text = IIf(Not IsDBNull(Rd("tb1_J104101")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104101")), "0")                 '人員
        ' The rate pattern has no grouping and fixes four decimals: 0.25 shows as "0.2500", 3 as
        ' "3.0000" and 1234.5 as "1234.5000". A null rate falls back to the literal "0", not
        ' "0.0000", so a missing rate and a stored zero look different on screen.
        J104401.Text = IIf(Not IsDBNull(Rd("tb1_J104401")), String.Format("{0:##0.0000}", Rd("tb1_J104401")), "0")                       '割合
        ' 合計 uses the integer pattern, so any fraction in the stored value is rounded away on
        ' display; for example, 10.6 shows as "11".
        J104501.Text = IIf(Not IsDBNull(Rd("tb1_J104501")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104501")), "0")                 '合計

        ' Name fields skip String.Format and hand the raw column value to Text. Because IIf
        ' returns Object, a non-string value is converted implicitly to its string form, and a
        ' null becomes an empty string rather than "0".
        J104002.Text = IIf(Not IsDBNull(Rd("tb1_J104002")), Rd("tb1_J104002"), "")
        J104102.Text = IIf(Not IsDBNull(Rd("tb1_J104102")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104102")), "0")                 '人員
        J104402.Text = IIf(Not IsDBNull(Rd("tb1_J104402")), String.Format("{0:##0.0000}", Rd("tb1_J104402")), "0")                       '割合
        J104502.Text = IIf(Not IsDBNull(Rd("tb1_J104502")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104502")), "0")                 '合計

        ' Each row of this year-1 group pairs a name with the 人員, 割合 and 合計 columns that share its
        ' two-digit suffix, e.g. J104003 with J104103, J104403 and J104503.
        J104003.Text = IIf(Not IsDBNull(Rd("tb1_J104003")), Rd("tb1_J104003"), "")
        J104103.Text = IIf(Not IsDBNull(Rd("tb1_J104103")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104103")), "0")                 '人員
        J104403.Text = IIf(Not IsDBNull(Rd("tb1_J104403")), String.Format("{0:##0.0000}", Rd("tb1_J104403")), "0")                       '割合
        J104503.Text = IIf(Not IsDBNull(Rd("tb1_J104503")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104503")), "0")                 '合計

        J104004.Text = IIf(Not IsDBNull(Rd("tb1_J104004")), Rd("tb1_J104004"), "")
        J104104.Text = IIf(Not IsDBNull(Rd("tb1_J104104")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104104")), "0")                 '人員
        J104404.Text = IIf(Not IsDBNull(Rd("tb1_J104404")), String.Format("{0:##0.0000}", Rd("tb1_J104404")), "0")                       '割合
        J104504.Text = IIf(Not IsDBNull(Rd("tb1_J104504")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104504")), "0")                 '合計

        J104005.Text = IIf(Not IsDBNull(Rd("tb1_J104005")), Rd("tb1_J104005"), "")
        J104105.Text = IIf(Not IsDBNull(Rd("tb1_J104105")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104105")), "0")                 '人員
        J104405.Text = IIf(Not IsDBNull(Rd("tb1_J104405")), String.Format("{0:##0.0000}", Rd("tb1_J104405")), "0")                       '割合
        ' For a row the query leaves entirely null, the name shows blank while 人員, 割合 and 合計 each
        ' show "0".
        J104505.Text = IIf(Not IsDBNull(Rd("tb1_J104505")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104505")), "0")                 '合計

        J104006.Text = IIf(Not IsDBNull(Rd("tb1_J104006")), Rd("tb1_J104006"), "")
        J104106.Text = IIf(Not IsDBNull(Rd("tb1_J104106")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104106")), "0")                 '人員
        J104406.Text = IIf(Not IsDBNull(Rd("tb1_J104406")), String.Format("{0:##0.0000}", Rd("tb1_J104406")), "0")                       '割合
        J104506.Text = IIf(Not IsDBNull(Rd("tb1_J104506")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104506")), "0")                 '合計

        J104007.Text = IIf(Not IsDBNull(Rd("tb1_J104007")), Rd("tb1_J104007"), "")
        J104107.Text = IIf(Not IsDBNull(Rd("tb1_J104107")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104107")), "0")                 '人員
        J104407.Text = IIf(Not IsDBNull(Rd("tb1_J104407")), String.Format("{0:##0.0000}", Rd("tb1_J104407")), "0")                       '割合
        J104507.Text = IIf(Not IsDBNull(Rd("tb1_J104507")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104507")), "0")                 '合計

        J104008.Text = IIf(Not IsDBNull(Rd("tb1_J104008")), Rd("tb1_J104008"), "")
        J104108.Text = IIf(Not IsDBNull(Rd("tb1_J104108")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104108")), "0")                 '人員
        J104408.Text = IIf(Not IsDBNull(Rd("tb1_J104408")), String.Format("{0:##0.0000}", Rd("tb1_J104408")), "0")                       '割合
        J104508.Text = IIf(Not IsDBNull(Rd("tb1_J104508")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104508")), "0")                 '合計

        ' Row 09 is the last row of this group; the matching year-2 group in this method fills
        ' only rows 01 to 07.
        J104009.Text = IIf(Not IsDBNull(Rd("tb1_J104009")), Rd("tb1_J104009"), "")
        J104109.Text = IIf(Not IsDBNull(Rd("tb1_J104109")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104109")), "0")                 '人員
        J104409.Text = IIf(Not IsDBNull(Rd("tb1_J104409")), String.Format("{0:##0.0000}", Rd("tb1_J104409")), "0")                       '割合
        J104509.Text = IIf(Not IsDBNull(Rd("tb1_J104509")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104509")), "0")                 '合計

        ' Every numeric column name is the control name with a tb1_ prefix, so the query's column
        ' aliases and the page's control IDs have to stay in step. A mistyped column string is
        ' only caught at run time by the reader's indexer.
        J1201.Text = IIf(Not IsDBNull(Rd("tb1_J1201")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1201")), "0")                       '(4)児童の問題に起因する相談
        J1205.Text = IIf(Not IsDBNull(Rd("tb1_J1205")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1205")), "0")                       '  心身の発育
        J1211.Text = IIf(Not IsDBNull(Rd("tb1_J1211")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1211")), "0")                       '  障害相談
        J1215.Text = IIf(Not IsDBNull(Rd("tb1_J1215")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1215")), "0")                       '  その他
        ' J2021 and J2031 start the second year-1 category set, whose detail rows below each carry
        ' an extra J2001xx text field.
        J2021.Text = IIf(Not IsDBNull(Rd("tb1_J2021")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2021")), "0")                       '(2)非行児童
        J2031.Text = IIf(Not IsDBNull(Rd("tb1_J2031")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2031")), "0")                       '(3)触法少年        

        'ぐ犯等
        J204001.Text = IIf(Not IsDBNull(Rd("tb1_J204001")), Rd("tb1_J204001"), "")
        ' Each ぐ犯等 row fills five controls: name, 人員, an extra text J2001xx, 割合 and 合計.
        J204101.Text = IIf(Not IsDBNull(Rd("tb1_J204101")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204101")), "0")                 '人員
        ' The J2001xx value is copied as raw text with an empty-string fallback. It is read back
        ' from this control's Text near the end of the method as the argument for 割合区分01, so this
        ' assignment has to run before that step. Changing its content changes what cm.割合区分表示
        ' receives.
        J200101.Text = IIf(Not IsDBNull(Rd("tb1_J200101")), Rd("tb1_J200101"), "")
        J204401.Text = IIf(Not IsDBNull(Rd("tb1_J204401")), String.Format("{0:##0.0000}", Rd("tb1_J204401")), "0")                       '割合
        J204501.Text = IIf(Not IsDBNull(Rd("tb1_J204501")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204501")), "0")                 '合計

        J204002.Text = IIf(Not IsDBNull(Rd("tb1_J204002")), Rd("tb1_J204002"), "")
        J204102.Text = IIf(Not IsDBNull(Rd("tb1_J204102")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204102")), "0")                 '人員
        ' Rows 02 to 09 pair the same way, with J200102 feeding 割合区分02 and so on up to J200109
        ' feeding 割合区分09. An empty name field passes an empty string to that call.
        J200102.Text = IIf(Not IsDBNull(Rd("tb1_J200102")), Rd("tb1_J200102"), "")
        J204402.Text = IIf(Not IsDBNull(Rd("tb1_J204402")), String.Format("{0:##0.0000}", Rd("tb1_J204402")), "0")                       '割合
        J204502.Text = IIf(Not IsDBNull(Rd("tb1_J204502")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204502")), "0")                 '合計

        J204003.Text = IIf(Not IsDBNull(Rd("tb1_J204003")), Rd("tb1_J204003"), "")
        J204103.Text = IIf(Not IsDBNull(Rd("tb1_J204103")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204103")), "0")                 '人員
        J200103.Text = IIf(Not IsDBNull(Rd("tb1_J200103")), Rd("tb1_J200103"), "")
        J204403.Text = IIf(Not IsDBNull(Rd("tb1_J204403")), String.Format("{0:##0.0000}", Rd("tb1_J204403")), "0")                       '割合
        J204503.Text = IIf(Not IsDBNull(Rd("tb1_J204503")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204503")), "0")                 '合計

        J204004.Text = IIf(Not IsDBNull(Rd("tb1_J204004")), Rd("tb1_J204004"), "")
        J204104.Text = IIf(Not IsDBNull(Rd("tb1_J204104")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204104")), "0")                 '人員
        J200104.Text = IIf(Not IsDBNull(Rd("tb1_J200104")), Rd("tb1_J200104"), "")
        J204404.Text = IIf(Not IsDBNull(Rd("tb1_J204404")), String.Format("{0:##0.0000}", Rd("tb1_J204404")), "0")                       '割合
        J204504.Text = IIf(Not IsDBNull(Rd("tb1_J204504")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204504")), "0")                 '合計

        J204005.Text = IIf(Not IsDBNull(Rd("tb1_J204005")), Rd("tb1_J204005"), "")
        J204105.Text = IIf(Not IsDBNull(Rd("tb1_J204105")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204105")), "0")                 '人員
        J200105.Text = IIf(Not IsDBNull(Rd("tb1_J200105")), Rd("tb1_J200105"), "")
        J204405.Text = IIf(Not IsDBNull(Rd("tb1_J204405")), String.Format("{0:##0.0000}", Rd("tb1_J204405")), "0")                       '割合
        ' Column and control suffixes match in every row, e.g. tb1_J204505 feeds J204505; a
        ' mistyped control name fails to compile, while a mistyped column string fails only when
        ' the row is read.
        J204505.Text = IIf(Not IsDBNull(Rd("tb1_J204505")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204505")), "0")                 '合計

        J204006.Text = IIf(Not IsDBNull(Rd("tb1_J204006")), Rd("tb1_J204006"), "")
        J204106.Text = IIf(Not IsDBNull(Rd("tb1_J204106")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204106")), "0")                 '人員
        J200106.Text = IIf(Not IsDBNull(Rd("tb1_J200106")), Rd("tb1_J200106"), "")
        J204406.Text = IIf(Not IsDBNull(Rd("tb1_J204406")), String.Format("{0:##0.0000}", Rd("tb1_J204406")), "0")                       '割合
        J204506.Text = IIf(Not IsDBNull(Rd("tb1_J204506")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204506")), "0")                 '合計

        J204007.Text = IIf(Not IsDBNull(Rd("tb1_J204007")), Rd("tb1_J204007"), "")
        J204107.Text = IIf(Not IsDBNull(Rd("tb1_J204107")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204107")), "0")                 '人員
        J200107.Text = IIf(Not IsDBNull(Rd("tb1_J200107")), Rd("tb1_J200107"), "")
        J204407.Text = IIf(Not IsDBNull(Rd("tb1_J204407")), String.Format("{0:##0.0000}", Rd("tb1_J204407")), "0")                       '割合
        J204507.Text = IIf(Not IsDBNull(Rd("tb1_J204507")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204507")), "0")                 '合計

        J204008.Text = IIf(Not IsDBNull(Rd("tb1_J204008")), Rd("tb1_J204008"), "")
        J204108.Text = IIf(Not IsDBNull(Rd("tb1_J204108")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204108")), "0")                 '人員
        J200108.Text = IIf(Not IsDBNull(Rd("tb1_J200108")), Rd("tb1_J200108"), "")
        J204408.Text = IIf(Not IsDBNull(Rd("tb1_J204408")), String.Format("{0:##0.0000}", Rd("tb1_J204408")), "0")                       '割合
        J204508.Text = IIf(Not IsDBNull(Rd("tb1_J204508")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204508")), "0")                 '合計

        J204009.Text = IIf(Not IsDBNull(Rd("tb1_J204009")), Rd("tb1_J204009"), "")
        J204109.Text = IIf(Not IsDBNull(Rd("tb1_J204109")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204109")), "0")                 '人員
        ' J200109 is the last value read back for the ratio-category labels. The year-2 ぐ犯等 rows
        ' have no J4001xx fields, so those labels come from year 1 only.
        J200109.Text = IIf(Not IsDBNull(Rd("tb1_J200109")), Rd("tb1_J200109"), "")
        J204409.Text = IIf(Not IsDBNull(Rd("tb1_J204409")), String.Format("{0:##0.0000}", Rd("tb1_J204409")), "0")                       '割合
        J204509.Text = IIf(Not IsDBNull(Rd("tb1_J204509")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204509")), "0")                 '合計

        ' These totals close the year-1 block; because null falls back to "0", a missing total and
        ' a real zero look the same here.
        J2201.Text = IIf(Not IsDBNull(Rd("tb1_J2201")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2201")), "0")                       '(4)児童の問題に起因する相談
        J2205.Text = IIf(Not IsDBNull(Rd("tb1_J2205")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2205")), "0")                       '  心身の障害
        J2211.Text = IIf(Not IsDBNull(Rd("tb1_J2211")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2211")), "0")                       '  不登校
        J2215.Text = IIf(Not IsDBNull(Rd("tb1_J2215")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2215")), "0")                       '  その他


        '-----------------------------------------------------------------------------------
        '実績年度２年目(2) 
        '-----------------------------------------------------------------------------------
        J3021.Text = IIf(Not IsDBNull(Rd("tb2_J3021")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3021")), "0")                       '(1)経済的非行等
        ' From here on, every column carries the tb2_ prefix and is read from the same row, so the
        ' query must return both years in one record. A missing tb2_ column fails the method after
        ' the year-1 controls have already been filled.
        J3031.Text = IIf(Not IsDBNull(Rd("tb2_J3031")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3031")), "0")                       '(2)情緒不安定等

        'その他経済的非行等
        J304001.Text = IIf(Not IsDBNull(Rd("tb2_J304001")), Rd("tb2_J304001"), "")
        ' Year-2 rows mirror the year-1 layout, with J3 and J4 in place of J1 and J2, and use the
        ' same formats and null fallbacks.
        J304101.Text = IIf(Not IsDBNull(Rd("tb2_J304101")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304101")), "0")                 '人員
        J304401.Text = IIf(Not IsDBNull(Rd("tb2_J304401")), String.Format("{0:##0.0000}", Rd("tb2_J304401")), "0")                       '割合
        J304501.Text = IIf(Not IsDBNull(Rd("tb2_J304501")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304501")), "0")                 '合計

        J304002.Text = IIf(Not IsDBNull(Rd("tb2_J304002")), Rd("tb2_J304002"), "")
        J304102.Text = IIf(Not IsDBNull(Rd("tb2_J304102")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304102")), "0")                 '人員
        J304402.Text = IIf(Not IsDBNull(Rd("tb2_J304402")), String.Format("{0:##0.0000}", Rd("tb2_J304402")), "0")                       '割合
        J304502.Text = IIf(Not IsDBNull(Rd("tb2_J304502")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304502")), "0")                 '合計

        J304003.Text = IIf(Not IsDBNull(Rd("tb2_J304003")), Rd("tb2_J304003"), "")
        J304103.Text = IIf(Not IsDBNull(Rd("tb2_J304103")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304103")), "0")                 '人員
        J304403.Text = IIf(Not IsDBNull(Rd("tb2_J304403")), String.Format("{0:##0.0000}", Rd("tb2_J304403")), "0")                       '割合
        J304503.Text = IIf(Not IsDBNull(Rd("tb2_J304503")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304503")), "0")                 '合計

        J304004.Text = IIf(Not IsDBNull(Rd("tb2_J304004")), Rd("tb2_J304004"), "")
        J304104.Text = IIf(Not IsDBNull(Rd("tb2_J304104")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304104")), "0")                 '人員
        J304404.Text = IIf(Not IsDBNull(Rd("tb2_J304404")), String.Format("{0:##0.0000}", Rd("tb2_J304404")), "0")                       '割合
        J304504.Text = IIf(Not IsDBNull(Rd("tb2_J304504")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304504")), "0")                 '合計

        J304005.Text = IIf(Not IsDBNull(Rd("tb2_J304005")), Rd("tb2_J304005"), "")
        J304105.Text = IIf(Not IsDBNull(Rd("tb2_J304105")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304105")), "0")                 '人員
        J304405.Text = IIf(Not IsDBNull(Rd("tb2_J304405")), String.Format("{0:##0.0000}", Rd("tb2_J304405")), "0")                       '割合
        J304505.Text = IIf(Not IsDBNull(Rd("tb2_J304505")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304505")), "0")                 '合計

        J304006.Text = IIf(Not IsDBNull(Rd("tb2_J304006")), Rd("tb2_J304006"), "")
        J304106.Text = IIf(Not IsDBNull(Rd("tb2_J304106")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304106")), "0")                 '人員
        J304406.Text = IIf(Not IsDBNull(Rd("tb2_J304406")), String.Format("{0:##0.0000}", Rd("tb2_J304406")), "0")                       '割合
        J304506.Text = IIf(Not IsDBNull(Rd("tb2_J304506")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304506")), "0")                 '合計

        J304007.Text = IIf(Not IsDBNull(Rd("tb2_J304007")), Rd("tb2_J304007"), "")
        J304107.Text = IIf(Not IsDBNull(Rd("tb2_J304107")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304107")), "0")                 '人員
        J304407.Text = IIf(Not IsDBNull(Rd("tb2_J304407")), String.Format("{0:##0.0000}", Rd("tb2_J304407")), "0")                       '割合
        ' Row 07 is the last detail row filled for this year-2 group.
        J304507.Text = IIf(Not IsDBNull(Rd("tb2_J304507")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304507")), "0")                 '合計

        J3201.Text = IIf(Not IsDBNull(Rd("tb2_J3201")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3201")), "0")                       '(4)児童の問題に起因する相談
        J3205.Text = IIf(Not IsDBNull(Rd("tb2_J3205")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3205")), "0")                       '  心身の発育
        J3211.Text = IIf(Not IsDBNull(Rd("tb2_J3211")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3211")), "0")                       '  障害相談
        J3215.Text = IIf(Not IsDBNull(Rd("tb2_J3215")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3215")), "0")                       '  その他
        ' J4021 and J4031 head the second year-2 category set. Unlike the year-1 rows, its ぐ犯等
        ' rows have no extra text field.
        J4021.Text = IIf(Not IsDBNull(Rd("tb2_J4021")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4021")), "0")                       '(2)非行児童
        J4031.Text = IIf(Not IsDBNull(Rd("tb2_J4031")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4031")), "0")                       '(3)触法少年        

        'ぐ犯等
        J404001.Text = IIf(Not IsDBNull(Rd("tb2_J404001")), Rd("tb2_J404001"), "")
        ' A small count such as 42 shows as "42", because the leading # positions print nothing
        ' when there are no digits for them.
        J404101.Text = IIf(Not IsDBNull(Rd("tb2_J404101")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404101")), "0")                 '人員
        J404401.Text = IIf(Not IsDBNull(Rd("tb2_J404401")), String.Format("{0:##0.0000}", Rd("tb2_J404401")), "0")                       '割合
        J404501.Text = IIf(Not IsDBNull(Rd("tb2_J404501")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404501")), "0")                 '合計

        J404002.Text = IIf(Not IsDBNull(Rd("tb2_J404002")), Rd("tb2_J404002"), "")
        J404102.Text = IIf(Not IsDBNull(Rd("tb2_J404102")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404102")), "0")                 '人員
        J404402.Text = IIf(Not IsDBNull(Rd("tb2_J404402")), String.Format("{0:##0.0000}", Rd("tb2_J404402")), "0")                       '割合
        J404502.Text = IIf(Not IsDBNull(Rd("tb2_J404502")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404502")), "0")                 '合計

        J404003.Text = IIf(Not IsDBNull(Rd("tb2_J404003")), Rd("tb2_J404003"), "")
        J404103.Text = IIf(Not IsDBNull(Rd("tb2_J404103")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404103")), "0")                 '人員
        ' Year-2 ぐ犯等 rates keep the four-decimal rule, so 0.5 shows as "0.5000" while a null shows
        ' "0".
        J404403.Text = IIf(Not IsDBNull(Rd("tb2_J404403")), String.Format("{0:##0.0000}", Rd("tb2_J404403")), "0")                       '割合
        J404503.Text = IIf(Not IsDBNull(Rd("tb2_J404503")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404503")), "0")                 '合計

        J404004.Text = IIf(Not IsDBNull(Rd("tb2_J404004")), Rd("tb2_J404004"), "")
        J404104.Text = IIf(Not IsDBNull(Rd("tb2_J404104")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404104")), "0")                 '人員
        J404404.Text = IIf(Not IsDBNull(Rd("tb2_J404404")), String.Format("{0:##0.0000}", Rd("tb2_J404404")), "0")                       '割合
        J404504.Text = IIf(Not IsDBNull(Rd("tb2_J404504")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404504")), "0")                 '合計

        J404005.Text = IIf(Not IsDBNull(Rd("tb2_J404005")), Rd("tb2_J404005"), "")
        J404105.Text = IIf(Not IsDBNull(Rd("tb2_J404105")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404105")), "0")                 '人員
        J404405.Text = IIf(Not IsDBNull(Rd("tb2_J404405")), String.Format("{0:##0.0000}", Rd("tb2_J404405")), "0")                       '割合
        J404505.Text = IIf(Not IsDBNull(Rd("tb2_J404505")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404505")), "0")                 '合計

        J404006.Text = IIf(Not IsDBNull(Rd("tb2_J404006")), Rd("tb2_J404006"), "")
        J404106.Text = IIf(Not IsDBNull(Rd("tb2_J404106")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404106")), "0")                 '人員
        J404406.Text = IIf(Not IsDBNull(Rd("tb2_J404406")), String.Format("{0:##0.0000}", Rd("tb2_J404406")), "0")                       '割合
        J404506.Text = IIf(Not IsDBNull(Rd("tb2_J404506")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404506")), "0")                 '合計

        J404007.Text = IIf(Not IsDBNull(Rd("tb2_J404007")), Rd("tb2_J404007"), "")
        J404107.Text = IIf(Not IsDBNull(Rd("tb2_J404107")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404107")), "0")                 '人員
        J404407.Text = IIf(Not IsDBNull(Rd("tb2_J404407")), String.Format("{0:##0.0000}", Rd("tb2_J404407")), "0")                       '割合
        J404507.Text = IIf(Not IsDBNull(Rd("tb2_J404507")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404507")), "0")                 '合計

        J4201.Text = IIf(Not IsDBNull(Rd("tb2_J4201")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4201")), "0")                       '(4)児童の問題に起因する相談
        J4205.Text = IIf(Not IsDBNull(Rd("tb2_J4205")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4205")), "0")                       '  心身の障害
        J4211.Text = IIf(Not IsDBNull(Rd("tb2_J4211")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4211")), "0")                       '  不登校
        J4215.Text = IIf(Not IsDBNull(Rd("tb2_J4215")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4215")), "0")                       '  その他

        ' J5211 and J5215 appear only under year 2 in this method, and no J5 detail rows are
        ' filled.
        J5211.Text = IIf(Not IsDBNull(Rd("tb2_J5211")), String.Format("{0:###,###,###,##0}", Rd("tb2_J5211")), "0")                       '(4)児童の問題に起因する相談
        J5215.Text = IIf(Not IsDBNull(Rd("tb2_J5215")), String.Format("{0:###,###,###,##0}", Rd("tb2_J5215")), "0")                       '  その他


        '-----------------------------------------------------------------------------------
        '前年度実績年度(1) 
        '-----------------------------------------------------------------------------------
        J1191.Text = IIf(Not IsDBNull(Rd("tb2_J1191")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1191")), "0")
        ' All five J*191 fields, including J1191 and J2191 shown beside the year-1 sections, come
        ' from tb2_ columns, so the second record supplies these figures for every section.
        J2191.Text = IIf(Not IsDBNull(Rd("tb2_J2191")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2191")), "0")
        J3191.Text = IIf(Not IsDBNull(Rd("tb2_J3191")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3191")), "0")
        J4191.Text = IIf(Not IsDBNull(Rd("tb2_J4191")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4191")), "0")
        J5191.Text = IIf(Not IsDBNull(Rd("tb2_J5191")), String.Format("{0:###,###,###,##0}", Rd("tb2_J5191")), "0")

        ' Text001, Text002 and Text003 each pass the same yyyyMMdd string of gﾈﾝﾄﾞ to cm.GetWareki
        ' and append fixed month text, so they share whatever year label that call returns.
        Text002.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年 3月から"
        Text003.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年 4月 1日"
        ' DateAdd with "yyyy" moves gﾈﾝﾄﾞ forward one calendar year before formatting. With gﾈﾝﾄﾞ
        ' in year Y, the range reads as Y's label with 3月から and Y+1's label with 2月まで, covering
        ' twelve months from March to the following February. A 29 February value moves to 28
        ' February, which leaves the year unchanged.
        Text004.Text = cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年 2月まで"

        Text001.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年 3月から"
        ' Text006 repeats Text004's computation for a second label pair, so editing one without
        ' the other makes the two end labels disagree.
        Text006.Text = cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年 2月まで"
        ' Text005 gets a fixed blank-date template, with full-width spaces where the year, month
        ' and day would go, rather than a value from the row.
        Text005.Text = "　年　月　日"

        '割合区分の表示
        割合区分01.Text = cm.割合区分表示(J200101.Text)
        割合区分02.Text = cm.割合区分表示(J200102.Text)
        割合区分03.Text = cm.割合区分表示(J200103.Text)
        割合区分04.Text = cm.割合区分表示(J200104.Text)
        割合区分05.Text = cm.割合区分表示(J200105.Text)
        割合区分06.Text = cm.割合区分表示(J200106.Text)
        割合区分07.Text = cm.割合区分表示(J200107.Text)
        割合区分08.Text = cm.割合区分表示(J200108.Text)
        割合区分09.Text = cm.割合区分表示(J200109.Text)

        '排他キーセット
        gupdchk(0) = ""
        ' Slot 1 takes the first record's UPDCHK and slot 2 the second's, as read. Slot 0 is reset
        ' to an empty string on every call, so any value left there from an earlier call is
        ' cleared.
        gupdchk(1) = Rd("tb1_UPDCHK")
        gupdchk(2) = Rd("tb2_UPDCHK")
        ' The array goes into session under UpdChk so that a later request in the same session can
        ' compare against these values. Calling Gamen_Set again replaces the entry with the newly
        ' read row's values.
        Session("UpdChk") = gupdchk

        ' The method has no path that returns False; failures surface as exceptions from the
        ' reader or the calls above.
        Return True
    End Function

End Class
