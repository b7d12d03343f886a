' Builds the text of one SQL UPDATE against JISY07001 from the page's text boxes, and connects the
' check button to Data_Check. Sql_Update_Set_01 reads each box's Text. Text columns become quoted
' literals passed through cm.SanitizeSQL, and numeric columns become the string form of
' Decimal.Parse. It then adds a WHERE clause keyed on the page-level values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
' and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, plus a match on UPDCHK. Before the call, gupdchk must hold two values: index 0
' is the stamp to write, and index 1 is the stamp the row must currently carry.
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls

Partial Public Class J06001Z画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns a complete UPDATE statement ending in a semicolon; nothing here opens a connection
    ''' or runs it. Each SET item pairs a column with the text box of the same name, so a renamed
    ''' box or column must be changed on both sides of its line.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        Dim afsql0 As String
        ' Every line after the first J0012 item starts with a comma. The J0012 assignment must
        ' therefore stay first and keep no leading comma, or the SET list gets a stray or missing
        ' separator.
        afsql0 = "UPDATE JISY07001 SET "
        ' An empty box writes an unquoted SQL null. Any other text is wrapped in single quotes
        ' after cm.SanitizeSQL. For example, "" gives " J0012 = null". IIf evaluates both
        ' arguments, so cm.SanitizeSQL runs on the text even when it is empty; only the chosen
        ' result differs.
        afsql0 += " J0012 = " & IIf(J0012.Text = "", "null", "'" & cm.SanitizeSQL(J0012.Text) & "'")
        ' J0019 follows the same null-or-quoted rule as J0012. These two are the only columns in
        ' the statement that can be set to null.
        afsql0 += ",J0019 = " & IIf(J0019.Text = "", "null", "'" & cm.SanitizeSQL(J0019.Text) & "'")
        ' This text column has no empty check. A blank box writes the empty literal '' rather than
        ' null, which is the rule for every J1040nn, J2001nn and J2040nn column below.
        afsql0 += ",J104001 = '" & cm.SanitizeSQL(J104001.Text) & "'"
        ' Decimal.Parse throws a FormatException on empty or non-numeric text, so one blank
        ' numeric box stops the build and no string is returned. Every numeric box must hold a
        ' parseable number before this runs. The value is inserted without quotes. With the
        ' default Number style, "1,200" parses to 1200 and is written as 1200, and "3.50" keeps
        ' its scale and is written as 3.50.
        afsql0 += ",J104101 =  " & Decimal.Parse(J104101.Text).ToString
        ' The J2001nn text columns appear only in this first group of rows. The J204 group further
        ' down has no counterpart.
        afsql0 += ",J200101 = '" & cm.SanitizeSQL(J200101.Text) & "'"
        afsql0 += ",J104201 =  " & Decimal.Parse(J104201.Text).ToString
        afsql0 += ",J104701 =  " & Decimal.Parse(J104701.Text).ToString
        afsql0 += ",J104801 =  " & Decimal.Parse(J104801.Text).ToString
        afsql0 += ",J104401 =  " & Decimal.Parse(J104401.Text).ToString
        afsql0 += ",J104501 =  " & Decimal.Parse(J104501.Text).ToString
        ' Rows 02 through 15 repeat row 01's eight items, in the same order, with only the
        ' two-digit suffix changed. A column added to one row needs the same line in all fifteen,
        ' with both the column name and the box name carrying the new suffix.
        afsql0 += ",J104002 = '" & cm.SanitizeSQL(J104002.Text) & "'"
        afsql0 += ",J104102 =  " & Decimal.Parse(J104102.Text).ToString
        afsql0 += ",J200102 = '" & cm.SanitizeSQL(J200102.Text) & "'"
        afsql0 += ",J104202 =  " & Decimal.Parse(J104202.Text).ToString
        afsql0 += ",J104702 =  " & Decimal.Parse(J104702.Text).ToString
        afsql0 += ",J104802 =  " & Decimal.Parse(J104802.Text).ToString
        afsql0 += ",J104402 =  " & Decimal.Parse(J104402.Text).ToString
        afsql0 += ",J104502 =  " & Decimal.Parse(J104502.Text).ToString
        ' Row 03 starts here. Copying a row block wholesale also copies its suffix, so each pasted
        ' line must have its suffix updated twice per line.
        afsql0 += ",J104003 = '" & cm.SanitizeSQL(J104003.Text) & "'"
        afsql0 += ",J104103 =  " & Decimal.Parse(J104103.Text).ToString
        afsql0 += ",J200103 = '" & cm.SanitizeSQL(J200103.Text) & "'"
        afsql0 += ",J104203 =  " & Decimal.Parse(J104203.Text).ToString
        afsql0 += ",J104703 =  " & Decimal.Parse(J104703.Text).ToString
        afsql0 += ",J104803 =  " & Decimal.Parse(J104803.Text).ToString
        afsql0 += ",J104403 =  " & Decimal.Parse(J104403.Text).ToString
        afsql0 += ",J104503 =  " & Decimal.Parse(J104503.Text).ToString
        afsql0 += ",J104004 = '" & cm.SanitizeSQL(J104004.Text) & "'"
        afsql0 += ",J104104 =  " & Decimal.Parse(J104104.Text).ToString
        afsql0 += ",J200104 = '" & cm.SanitizeSQL(J200104.Text) & "'"
        afsql0 += ",J104204 =  " & Decimal.Parse(J104204.Text).ToString
        afsql0 += ",J104704 =  " & Decimal.Parse(J104704.Text).ToString
        afsql0 += ",J104804 =  " & Decimal.Parse(J104804.Text).ToString
        afsql0 += ",J104404 =  " & Decimal.Parse(J104404.Text).ToString
        afsql0 += ",J104504 =  " & Decimal.Parse(J104504.Text).ToString
        afsql0 += ",J104005 = '" & cm.SanitizeSQL(J104005.Text) & "'"
        afsql0 += ",J104105 =  " & Decimal.Parse(J104105.Text).ToString
        afsql0 += ",J200105 = '" & cm.SanitizeSQL(J200105.Text) & "'"
        afsql0 += ",J104205 =  " & Decimal.Parse(J104205.Text).ToString
        afsql0 += ",J104705 =  " & Decimal.Parse(J104705.Text).ToString
        afsql0 += ",J104805 =  " & Decimal.Parse(J104805.Text).ToString
        afsql0 += ",J104405 =  " & Decimal.Parse(J104405.Text).ToString
        afsql0 += ",J104505 =  " & Decimal.Parse(J104505.Text).ToString
        afsql0 += ",J104006 = '" & cm.SanitizeSQL(J104006.Text) & "'"
        afsql0 += ",J104106 =  " & Decimal.Parse(J104106.Text).ToString
        afsql0 += ",J200106 = '" & cm.SanitizeSQL(J200106.Text) & "'"
        afsql0 += ",J104206 =  " & Decimal.Parse(J104206.Text).ToString
        afsql0 += ",J104706 =  " & Decimal.Parse(J104706.Text).ToString
        afsql0 += ",J104806 =  " & Decimal.Parse(J104806.Text).ToString
        afsql0 += ",J104406 =  " & Decimal.Parse(J104406.Text).ToString
        afsql0 += ",J104506 =  " & Decimal.Parse(J104506.Text).ToString
        afsql0 += ",J104007 = '" & cm.SanitizeSQL(J104007.Text) & "'"
        afsql0 += ",J104107 =  " & Decimal.Parse(J104107.Text).ToString
        afsql0 += ",J200107 = '" & cm.SanitizeSQL(J200107.Text) & "'"
        afsql0 += ",J104207 =  " & Decimal.Parse(J104207.Text).ToString
        afsql0 += ",J104707 =  " & Decimal.Parse(J104707.Text).ToString
        afsql0 += ",J104807 =  " & Decimal.Parse(J104807.Text).ToString
        afsql0 += ",J104407 =  " & Decimal.Parse(J104407.Text).ToString
        afsql0 += ",J104507 =  " & Decimal.Parse(J104507.Text).ToString
        ' Row 08 follows the same eight-item pattern. All six numeric items in each row go through
        ' Decimal.Parse, so a row left entirely blank on the page still aborts the statement.
        afsql0 += ",J104008 = '" & cm.SanitizeSQL(J104008.Text) & "'"
        afsql0 += ",J104108 =  " & Decimal.Parse(J104108.Text).ToString
        afsql0 += ",J200108 = '" & cm.SanitizeSQL(J200108.Text) & "'"
        afsql0 += ",J104208 =  " & Decimal.Parse(J104208.Text).ToString
        afsql0 += ",J104708 =  " & Decimal.Parse(J104708.Text).ToString
        afsql0 += ",J104808 =  " & Decimal.Parse(J104808.Text).ToString
        afsql0 += ",J104408 =  " & Decimal.Parse(J104408.Text).ToString
        afsql0 += ",J104508 =  " & Decimal.Parse(J104508.Text).ToString
        afsql0 += ",J104009 = '" & cm.SanitizeSQL(J104009.Text) & "'"
        afsql0 += ",J104109 =  " & Decimal.Parse(J104109.Text).ToString
        afsql0 += ",J200109 = '" & cm.SanitizeSQL(J200109.Text) & "'"
        afsql0 += ",J104209 =  " & Decimal.Parse(J104209.Text).ToString
        afsql0 += ",J104709 =  " & Decimal.Parse(J104709.Text).ToString
        afsql0 += ",J104809 =  " & Decimal.Parse(J104809.Text).ToString
        afsql0 += ",J104409 =  " & Decimal.Parse(J104409.Text).ToString
        afsql0 += ",J104509 =  " & Decimal.Parse(J104509.Text).ToString
        afsql0 += ",J104010 = '" & cm.SanitizeSQL(J104010.Text) & "'"
        afsql0 += ",J104110 =  " & Decimal.Parse(J104110.Text).ToString
        afsql0 += ",J200110 = '" & cm.SanitizeSQL(J200110.Text) & "'"
        afsql0 += ",J104210 =  " & Decimal.Parse(J104210.Text).ToString
        afsql0 += ",J104710 =  " & Decimal.Parse(J104710.Text).ToString
        afsql0 += ",J104810 =  " & Decimal.Parse(J104810.Text).ToString
        afsql0 += ",J104410 =  " & Decimal.Parse(J104410.Text).ToString
        afsql0 += ",J104510 =  " & Decimal.Parse(J104510.Text).ToString
        afsql0 += ",J104011 = '" & cm.SanitizeSQL(J104011.Text) & "'"
        afsql0 += ",J104111 =  " & Decimal.Parse(J104111.Text).ToString
        afsql0 += ",J200111 = '" & cm.SanitizeSQL(J200111.Text) & "'"
        afsql0 += ",J104211 =  " & Decimal.Parse(J104211.Text).ToString
        afsql0 += ",J104711 =  " & Decimal.Parse(J104711.Text).ToString
        afsql0 += ",J104811 =  " & Decimal.Parse(J104811.Text).ToString
        afsql0 += ",J104411 =  " & Decimal.Parse(J104411.Text).ToString
        afsql0 += ",J104511 =  " & Decimal.Parse(J104511.Text).ToString
        afsql0 += ",J104012 = '" & cm.SanitizeSQL(J104012.Text) & "'"
        afsql0 += ",J104112 =  " & Decimal.Parse(J104112.Text).ToString
        afsql0 += ",J200112 = '" & cm.SanitizeSQL(J200112.Text) & "'"
        afsql0 += ",J104212 =  " & Decimal.Parse(J104212.Text).ToString
        afsql0 += ",J104712 =  " & Decimal.Parse(J104712.Text).ToString
        afsql0 += ",J104812 =  " & Decimal.Parse(J104812.Text).ToString
        afsql0 += ",J104412 =  " & Decimal.Parse(J104412.Text).ToString
        afsql0 += ",J104512 =  " & Decimal.Parse(J104512.Text).ToString
        afsql0 += ",J104013 = '" & cm.SanitizeSQL(J104013.Text) & "'"
        afsql0 += ",J104113 =  " & Decimal.Parse(J104113.Text).ToString
        afsql0 += ",J200113 = '" & cm.SanitizeSQL(J200113.Text) & "'"
        afsql0 += ",J104213 =  " & Decimal.Parse(J104213.Text).ToString
        afsql0 += ",J104713 =  " & Decimal.Parse(J104713.Text).ToString
        afsql0 += ",J104813 =  " & Decimal.Parse(J104813.Text).ToString
        afsql0 += ",J104413 =  " & Decimal.Parse(J104413.Text).ToString
        afsql0 += ",J104513 =  " & Decimal.Parse(J104513.Text).ToString
        afsql0 += ",J104014 = '" & cm.SanitizeSQL(J104014.Text) & "'"
        afsql0 += ",J104114 =  " & Decimal.Parse(J104114.Text).ToString
        afsql0 += ",J200114 = '" & cm.SanitizeSQL(J200114.Text) & "'"
        afsql0 += ",J104214 =  " & Decimal.Parse(J104214.Text).ToString
        afsql0 += ",J104714 =  " & Decimal.Parse(J104714.Text).ToString
        afsql0 += ",J104814 =  " & Decimal.Parse(J104814.Text).ToString
        afsql0 += ",J104414 =  " & Decimal.Parse(J104414.Text).ToString
        afsql0 += ",J104514 =  " & Decimal.Parse(J104514.Text).ToString
        afsql0 += ",J104015 = '" & cm.SanitizeSQL(J104015.Text) & "'"
        afsql0 += ",J104115 =  " & Decimal.Parse(J104115.Text).ToString
        afsql0 += ",J200115 = '" & cm.SanitizeSQL(J200115.Text) & "'"
        afsql0 += ",J104215 =  " & Decimal.Parse(J104215.Text).ToString
        afsql0 += ",J104715 =  " & Decimal.Parse(J104715.Text).ToString
        afsql0 += ",J104815 =  " & Decimal.Parse(J104815.Text).ToString
        afsql0 += ",J104415 =  " & Decimal.Parse(J104415.Text).ToString
        afsql0 += ",J104515 =  " & Decimal.Parse(J104515.Text).ToString

        ' After row 15 come five J12xx numeric columns under the same parse rule. Their last two
        ' digits match the digit after J104 in the row columns for 1, 2, 7, 8 and 5; no J1204 is
        ' set.
        afsql0 += ",J1201 =  " & Decimal.Parse(J1201.Text).ToString
        afsql0 += ",J1202 =  " & Decimal.Parse(J1202.Text).ToString
        afsql0 += ",J1207 =  " & Decimal.Parse(J1207.Text).ToString
        afsql0 += ",J1208 =  " & Decimal.Parse(J1208.Text).ToString
        afsql0 += ",J1205 =  " & Decimal.Parse(J1205.Text).ToString

        ' The second group, J204 rows 01 to 15, has seven items per row: one quoted text column
        ' and six unquoted numbers, with no J200-style column. A line copied from the first group
        ' must lose that column to fit here.
        afsql0 += ",J204001 = '" & cm.SanitizeSQL(J204001.Text) & "'"
        ' Same parse rule as the first group. A blank or non-numeric box in this group also throws
        ' before anything is returned.
        afsql0 += ",J204101 =  " & Decimal.Parse(J204101.Text).ToString
        afsql0 += ",J204201 =  " & Decimal.Parse(J204201.Text).ToString
        afsql0 += ",J204701 =  " & Decimal.Parse(J204701.Text).ToString
        afsql0 += ",J204801 =  " & Decimal.Parse(J204801.Text).ToString
        afsql0 += ",J204401 =  " & Decimal.Parse(J204401.Text).ToString
        afsql0 += ",J204501 =  " & Decimal.Parse(J204501.Text).ToString
        afsql0 += ",J204002 = '" & cm.SanitizeSQL(J204002.Text) & "'"
        afsql0 += ",J204102 =  " & Decimal.Parse(J204102.Text).ToString
        afsql0 += ",J204202 =  " & Decimal.Parse(J204202.Text).ToString
        afsql0 += ",J204702 =  " & Decimal.Parse(J204702.Text).ToString
        afsql0 += ",J204802 =  " & Decimal.Parse(J204802.Text).ToString
        afsql0 += ",J204402 =  " & Decimal.Parse(J204402.Text).ToString
        afsql0 += ",J204502 =  " & Decimal.Parse(J204502.Text).ToString
        afsql0 += ",J204003 = '" & cm.SanitizeSQL(J204003.Text) & "'"
        afsql0 += ",J204103 =  " & Decimal.Parse(J204103.Text).ToString
        afsql0 += ",J204203 =  " & Decimal.Parse(J204203.Text).ToString
        afsql0 += ",J204703 =  " & Decimal.Parse(J204703.Text).ToString
        afsql0 += ",J204803 =  " & Decimal.Parse(J204803.Text).ToString
        afsql0 += ",J204403 =  " & Decimal.Parse(J204403.Text).ToString
        afsql0 += ",J204503 =  " & Decimal.Parse(J204503.Text).ToString
        afsql0 += ",J204004 = '" & cm.SanitizeSQL(J204004.Text) & "'"
        afsql0 += ",J204104 =  " & Decimal.Parse(J204104.Text).ToString
        afsql0 += ",J204204 =  " & Decimal.Parse(J204204.Text).ToString
        afsql0 += ",J204704 =  " & Decimal.Parse(J204704.Text).ToString
        afsql0 += ",J204804 =  " & Decimal.Parse(J204804.Text).ToString
        afsql0 += ",J204404 =  " & Decimal.Parse(J204404.Text).ToString
        afsql0 += ",J204504 =  " & Decimal.Parse(J204504.Text).ToString
        afsql0 += ",J204005 = '" & cm.SanitizeSQL(J204005.Text) & "'"
        afsql0 += ",J204105 =  " & Decimal.Parse(J204105.Text).ToString
        afsql0 += ",J204205 =  " & Decimal.Parse(J204205.Text).ToString
        afsql0 += ",J204705 =  " & Decimal.Parse(J204705.Text).ToString
        afsql0 += ",J204805 =  " & Decimal.Parse(J204805.Text).ToString
        afsql0 += ",J204405 =  " & Decimal.Parse(J204405.Text).ToString
        afsql0 += ",J204505 =  " & Decimal.Parse(J204505.Text).ToString
        afsql0 += ",J204006 = '" & cm.SanitizeSQL(J204006.Text) & "'"
        afsql0 += ",J204106 =  " & Decimal.Parse(J204106.Text).ToString
        afsql0 += ",J204206 =  " & Decimal.Parse(J204206.Text).ToString
        afsql0 += ",J204706 =  " & Decimal.Parse(J204706.Text).ToString
        afsql0 += ",J204806 =  " & Decimal.Parse(J204806.Text).ToString
        afsql0 += ",J204406 =  " & Decimal.Parse(J204406.Text).ToString
        afsql0 += ",J204506 =  " & Decimal.Parse(J204506.Text).ToString
        ' Row 07 of the second group follows the same seven-item order. Keeping the order
        ' identical across rows makes a missed or duplicated column easy to spot when the blocks
        ' are compared side by side.
        afsql0 += ",J204007 = '" & cm.SanitizeSQL(J204007.Text) & "'"
        afsql0 += ",J204107 =  " & Decimal.Parse(J204107.Text).ToString
        afsql0 += ",J204207 =  " & Decimal.Parse(J204207.Text).ToString
        afsql0 += ",J204707 =  " & Decimal.Parse(J204707.Text).ToString
        afsql0 += ",J204807 =  " & Decimal.Parse(J204807.Text).ToString
        afsql0 += ",J204407 =  " & Decimal.Parse(J204407.Text).ToString
        afsql0 += ",J204507 =  " & Decimal.Parse(J204507.Text).ToString
        afsql0 += ",J204008 = '" & cm.SanitizeSQL(J204008.Text) & "'"
        afsql0 += ",J204108 =  " & Decimal.Parse(J204108.Text).ToString
        afsql0 += ",J204208 =  " & Decimal.Parse(J204208.Text).ToString
        afsql0 += ",J204708 =  " & Decimal.Parse(J204708.Text).ToString
        afsql0 += ",J204808 =  " & Decimal.Parse(J204808.Text).ToString
        afsql0 += ",J204408 =  " & Decimal.Parse(J204408.Text).ToString
        afsql0 += ",J204508 =  " & Decimal.Parse(J204508.Text).ToString
        afsql0 += ",J204009 = '" & cm.SanitizeSQL(J204009.Text) & "'"
        afsql0 += ",J204109 =  " & Decimal.Parse(J204109.Text).ToString
        afsql0 += ",J204209 =  " & Decimal.Parse(J204209.Text).ToString
        afsql0 += ",J204709 =  " & Decimal.Parse(J204709.Text).ToString
        afsql0 += ",J204809 =  " & Decimal.Parse(J204809.Text).ToString
        afsql0 += ",J204409 =  " & Decimal.Parse(J204409.Text).ToString
        afsql0 += ",J204509 =  " & Decimal.Parse(J204509.Text).ToString
        afsql0 += ",J204010 = '" & cm.SanitizeSQL(J204010.Text) & "'"
        afsql0 += ",J204110 =  " & Decimal.Parse(J204110.Text).ToString
        afsql0 += ",J204210 =  " & Decimal.Parse(J204210.Text).ToString
        afsql0 += ",J204710 =  " & Decimal.Parse(J204710.Text).ToString
        afsql0 += ",J204810 =  " & Decimal.Parse(J204810.Text).ToString
        afsql0 += ",J204410 =  " & Decimal.Parse(J204410.Text).ToString
        afsql0 += ",J204510 =  " & Decimal.Parse(J204510.Text).ToString
        afsql0 += ",J204011 = '" & cm.SanitizeSQL(J204011.Text) & "'"
        afsql0 += ",J204111 =  " & Decimal.Parse(J204111.Text).ToString
        afsql0 += ",J204211 =  " & Decimal.Parse(J204211.Text).ToString
        afsql0 += ",J204711 =  " & Decimal.Parse(J204711.Text).ToString
        afsql0 += ",J204811 =  " & Decimal.Parse(J204811.Text).ToString
        afsql0 += ",J204411 =  " & Decimal.Parse(J204411.Text).ToString
        afsql0 += ",J204511 =  " & Decimal.Parse(J204511.Text).ToString
        afsql0 += ",J204012 = '" & cm.SanitizeSQL(J204012.Text) & "'"
        afsql0 += ",J204112 =  " & Decimal.Parse(J204112.Text).ToString
        afsql0 += ",J204212 =  " & Decimal.Parse(J204212.Text).ToString
        afsql0 += ",J204712 =  " & Decimal.Parse(J204712.Text).ToString
        afsql0 += ",J204812 =  " & Decimal.Parse(J204812.Text).ToString
        afsql0 += ",J204412 =  " & Decimal.Parse(J204412.Text).ToString
        afsql0 += ",J204512 =  " & Decimal.Parse(J204512.Text).ToString
        afsql0 += ",J204013 = '" & cm.SanitizeSQL(J204013.Text) & "'"
        afsql0 += ",J204113 =  " & Decimal.Parse(J204113.Text).ToString
        afsql0 += ",J204213 =  " & Decimal.Parse(J204213.Text).ToString
        afsql0 += ",J204713 =  " & Decimal.Parse(J204713.Text).ToString
        afsql0 += ",J204813 =  " & Decimal.Parse(J204813.Text).ToString
        afsql0 += ",J204413 =  " & Decimal.Parse(J204413.Text).ToString
        afsql0 += ",J204513 =  " & Decimal.Parse(J204513.Text).ToString
        afsql0 += ",J204014 = '" & cm.SanitizeSQL(J204014.Text) & "'"
        afsql0 += ",J204114 =  " & Decimal.Parse(J204114.Text).ToString
        afsql0 += ",J204214 =  " & Decimal.Parse(J204214.Text).ToString
        afsql0 += ",J204714 =  " & Decimal.Parse(J204714.Text).ToString
        afsql0 += ",J204814 =  " & Decimal.Parse(J204814.Text).ToString
        afsql0 += ",J204414 =  " & Decimal.Parse(J204414.Text).ToString
        afsql0 += ",J204514 =  " & Decimal.Parse(J204514.Text).ToString
        ' The last row of the second group. The comma-prefixed J22xx items that follow must stay
        ' after it so the SET list keeps one separator between items.
        afsql0 += ",J204015 = '" & cm.SanitizeSQL(J204015.Text) & "'"
        afsql0 += ",J204115 =  " & Decimal.Parse(J204115.Text).ToString
        afsql0 += ",J204215 =  " & Decimal.Parse(J204215.Text).ToString
        afsql0 += ",J204715 =  " & Decimal.Parse(J204715.Text).ToString
        afsql0 += ",J204815 =  " & Decimal.Parse(J204815.Text).ToString
        afsql0 += ",J204415 =  " & Decimal.Parse(J204415.Text).ToString
        afsql0 += ",J204515 =  " & Decimal.Parse(J204515.Text).ToString

        ' These five numeric columns mirror the J12xx set after the first group, using the same
        ' suffix digits 01, 02, 07, 08 and 05.
        afsql0 += ",J2201 =  " & Decimal.Parse(J2201.Text).ToString
        afsql0 += ",J2202 =  " & Decimal.Parse(J2202.Text).ToString
        afsql0 += ",J2207 =  " & Decimal.Parse(J2207.Text).ToString
        afsql0 += ",J2208 =  " & Decimal.Parse(J2208.Text).ToString
        afsql0 += ",J2205 =  " & Decimal.Parse(J2205.Text).ToString
        ' Writes the new stamp from gupdchk(0). Because this is the last SET item, the WHERE
        ' clause follows it directly.
        afsql0 += ",UPDCHK = '" & gupdchk(0) & "'"
        ' NENDO is compared as a quoted string, while TCD and HCD are compared as unquoted numbers
        ' built with ToString. HCD must also fall between 1 and 299, since SQL reads 001 as 1. For
        ' example, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 300 matches no row even if one exists with that code. DIV = 04
        ' compares with the number 4.
        afsql0 += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                & " and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                & "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                & " and  HCD between 001 and 299 " _
                & " and  DIV = 04"

        ' The row is changed only if its UPDCHK still equals gupdchk(1). If another save has
        ' already written a different stamp, the statement affects zero rows instead of
        ' overwriting that save. This clause and the semicolon must stay last, after the DIV
        ' condition.
        afsql0 += " AND UPDCHK = '" & gupdchk(1) & "';"

        ' The caller gets text only. Whether zero rows were affected, for example because of a
        ' stamp mismatch or an HCD outside 1 to 299, can only be seen after the caller runs the
        ' statement.
        Return afsql0
    End Function

    ''' <summary>
    ''' Handles the check button's Click event by calling Data_Check. The sender and event arguments
    ''' are not used.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Call Data_Check()
    End Sub
End Class
