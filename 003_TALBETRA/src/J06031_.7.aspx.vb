' Saves the edited values of one record from the page's text controls into the two tables
' JISY07031 and JISY07032 through ODBC. The record is selected by gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. Sql_Update_Set_01 and Sql_Update_Set_02 each turn the control texts into one
' complete UPDATE statement. Each statement writes gupdchk(0) as the new UPDCHK and matches the
' row only while its UPDCHK still equals a stored check value, gupdchk(1) or gupdchk(2). The
' register button runs the save in one transaction: after Gamen_Check passes it calls Data_Update,
' then ClsKousin's J06031更51 and J06031更52 with the same connection object, then Data_Set, and
' commits; if any step throws, it rolls back, resets the check values in Session("UpdChk"), and
' logs and shows the error. The check button only calls Data_Check, and the spec button opens a
' PDF chosen by the year of gﾈﾝﾄﾞ.
Imports System.Data.Odbc

Partial Public Class J06031画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Builds the UPDATE text for JISY07031 by writing every value into the string as a SQL
    ''' literal, so the returned string is a whole statement ready to run. Each numeric control goes
    ''' through Decimal.Parse, which throws FormatException on empty or non-numeric text,
    ''' ArgumentNullException on Nothing and OverflowException beyond the Decimal range. Nothing
    ''' here catches these exceptions, so one bad control makes the caller receive an exception
    ''' before any SQL exists.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        ' The space after SET keeps it apart from the first column name appended next.
        Dim sql_update As String = "UPDATE JISY07031 SET "

        ' Only this first assignment has no leading comma; every later one starts with a comma, so
        ' SET order can change freely as long as the first entry keeps this form. Parsing and then
        ' formatting again normalises the number. With the default NumberStyles.Number and an
        ' en-US culture, " 1,234.50 " parses to 1234.50 and is written as 1234.50, because Decimal
        ' drops spaces and group separators but keeps trailing zeros. Both steps use the current
        ' thread culture.
        sql_update = sql_update & " J0011 =  " & Decimal.Parse(J0011.Text).ToString()
        sql_update = sql_update & ",J0019 =  " & Decimal.Parse(J0019.Text).ToString()
        ' J0012 and J0021 are the only text columns in either statement that become SQL null when
        ' the control is empty. Empty text gives ",J0012 = null"; any other text is passed to
        ' cm.SanitizeSQL and the result is wrapped in single quotes. IIf is an ordinary function,
        ' so both branches are evaluated and cm.SanitizeSQL is called even when the text is empty.
        sql_update += ",J0012 = " & IIf(J0012.Text = "", "null", "'" & cm.SanitizeSQL(J0012.Text) & "'")
        sql_update = sql_update & ",J0015 =  " & Decimal.Parse(J0015.Text).ToString()
        sql_update = sql_update & ",J0020 =  " & Decimal.Parse(J0020.Text).ToString()
        ' Same empty-to-null rule as J0012. Every other text column is always quoted, so an empty
        ' control stores an empty string there, not null.
        sql_update += ",J0021 = " & IIf(J0021.Text = "", "null", "'" & cm.SanitizeSQL(J0021.Text) & "'")
        sql_update = sql_update & ",J0024 =  " & Decimal.Parse(J0024.Text).ToString()
        ' Group 1 runs from here to J1215. It starts with two numbers. Then come rows 01 to 09,
        ' each with one quoted text column J1040nn and six numeric columns J1041nn, J1042nn,
        ' J1047nn, J1048nn, J1044nn and J1045nn. It ends with ten numbers J12xx. Every numeric
        ' control in the group must hold parseable text, including rows the user never touched.
        sql_update = sql_update & ",J1021 =  " & Decimal.Parse(J1021.Text).ToString()
        sql_update = sql_update & ",J1031 =  " & Decimal.Parse(J1031.Text).ToString()
        sql_update = sql_update & ",J104001 = '" & cm.SanitizeSQL(J104001.Text) & "'"
        sql_update = sql_update & ",J104101 =  " & Decimal.Parse(J104101.Text).ToString()
        sql_update = sql_update & ",J104201 =  " & Decimal.Parse(J104201.Text).ToString()
        sql_update = sql_update & ",J104701 =  " & Decimal.Parse(J104701.Text).ToString()
        sql_update = sql_update & ",J104801 =  " & Decimal.Parse(J104801.Text).ToString()
        sql_update = sql_update & ",J104401 =  " & Decimal.Parse(J104401.Text).ToString()
        sql_update = sql_update & ",J104501 =  " & Decimal.Parse(J104501.Text).ToString()
        sql_update = sql_update & ",J104002 = '" & cm.SanitizeSQL(J104002.Text) & "'"
        sql_update = sql_update & ",J104102 =  " & Decimal.Parse(J104102.Text).ToString()
        sql_update = sql_update & ",J104202 =  " & Decimal.Parse(J104202.Text).ToString()
        sql_update = sql_update & ",J104702 =  " & Decimal.Parse(J104702.Text).ToString()
        sql_update = sql_update & ",J104802 =  " & Decimal.Parse(J104802.Text).ToString()
        sql_update = sql_update & ",J104402 =  " & Decimal.Parse(J104402.Text).ToString()
        sql_update = sql_update & ",J104502 =  " & Decimal.Parse(J104502.Text).ToString()
        sql_update = sql_update & ",J104003 = '" & cm.SanitizeSQL(J104003.Text) & "'"
        sql_update = sql_update & ",J104103 =  " & Decimal.Parse(J104103.Text).ToString()
        sql_update = sql_update & ",J104203 =  " & Decimal.Parse(J104203.Text).ToString()
        sql_update = sql_update & ",J104703 =  " & Decimal.Parse(J104703.Text).ToString()
        sql_update = sql_update & ",J104803 =  " & Decimal.Parse(J104803.Text).ToString()
        sql_update = sql_update & ",J104403 =  " & Decimal.Parse(J104403.Text).ToString()
        sql_update = sql_update & ",J104503 =  " & Decimal.Parse(J104503.Text).ToString()
        sql_update = sql_update & ",J104004 = '" & cm.SanitizeSQL(J104004.Text) & "'"
        sql_update = sql_update & ",J104104 =  " & Decimal.Parse(J104104.Text).ToString()
        sql_update = sql_update & ",J104204 =  " & Decimal.Parse(J104204.Text).ToString()
        sql_update = sql_update & ",J104704 =  " & Decimal.Parse(J104704.Text).ToString()
        sql_update = sql_update & ",J104804 =  " & Decimal.Parse(J104804.Text).ToString()
        sql_update = sql_update & ",J104404 =  " & Decimal.Parse(J104404.Text).ToString()
        sql_update = sql_update & ",J104504 =  " & Decimal.Parse(J104504.Text).ToString()
        sql_update = sql_update & ",J104005 = '" & cm.SanitizeSQL(J104005.Text) & "'"
        sql_update = sql_update & ",J104105 =  " & Decimal.Parse(J104105.Text).ToString()
        sql_update = sql_update & ",J104205 =  " & Decimal.Parse(J104205.Text).ToString()
        sql_update = sql_update & ",J104705 =  " & Decimal.Parse(J104705.Text).ToString()
        sql_update = sql_update & ",J104805 =  " & Decimal.Parse(J104805.Text).ToString()
        sql_update = sql_update & ",J104405 =  " & Decimal.Parse(J104405.Text).ToString()
        sql_update = sql_update & ",J104505 =  " & Decimal.Parse(J104505.Text).ToString()
        sql_update = sql_update & ",J104006 = '" & cm.SanitizeSQL(J104006.Text) & "'"
        sql_update = sql_update & ",J104106 =  " & Decimal.Parse(J104106.Text).ToString()
        sql_update = sql_update & ",J104206 =  " & Decimal.Parse(J104206.Text).ToString()
        sql_update = sql_update & ",J104706 =  " & Decimal.Parse(J104706.Text).ToString()
        sql_update = sql_update & ",J104806 =  " & Decimal.Parse(J104806.Text).ToString()
        sql_update = sql_update & ",J104406 =  " & Decimal.Parse(J104406.Text).ToString()
        sql_update = sql_update & ",J104506 =  " & Decimal.Parse(J104506.Text).ToString()
        sql_update = sql_update & ",J104007 = '" & cm.SanitizeSQL(J104007.Text) & "'"
        sql_update = sql_update & ",J104107 =  " & Decimal.Parse(J104107.Text).ToString()
        sql_update = sql_update & ",J104207 =  " & Decimal.Parse(J104207.Text).ToString()
        sql_update = sql_update & ",J104707 =  " & Decimal.Parse(J104707.Text).ToString()
        sql_update = sql_update & ",J104807 =  " & Decimal.Parse(J104807.Text).ToString()
        sql_update = sql_update & ",J104407 =  " & Decimal.Parse(J104407.Text).ToString()
        sql_update = sql_update & ",J104507 =  " & Decimal.Parse(J104507.Text).ToString()
        sql_update = sql_update & ",J104008 = '" & cm.SanitizeSQL(J104008.Text) & "'"
        sql_update = sql_update & ",J104108 =  " & Decimal.Parse(J104108.Text).ToString()
        sql_update = sql_update & ",J104208 =  " & Decimal.Parse(J104208.Text).ToString()
        sql_update = sql_update & ",J104708 =  " & Decimal.Parse(J104708.Text).ToString()
        sql_update = sql_update & ",J104808 =  " & Decimal.Parse(J104808.Text).ToString()
        sql_update = sql_update & ",J104408 =  " & Decimal.Parse(J104408.Text).ToString()
        sql_update = sql_update & ",J104508 =  " & Decimal.Parse(J104508.Text).ToString()
        sql_update = sql_update & ",J104009 = '" & cm.SanitizeSQL(J104009.Text) & "'"
        sql_update = sql_update & ",J104109 =  " & Decimal.Parse(J104109.Text).ToString()
        sql_update = sql_update & ",J104209 =  " & Decimal.Parse(J104209.Text).ToString()
        sql_update = sql_update & ",J104709 =  " & Decimal.Parse(J104709.Text).ToString()
        sql_update = sql_update & ",J104809 =  " & Decimal.Parse(J104809.Text).ToString()
        sql_update = sql_update & ",J104409 =  " & Decimal.Parse(J104409.Text).ToString()
        sql_update = sql_update & ",J104509 =  " & Decimal.Parse(J104509.Text).ToString()
        ' The ten closing numeric columns of group 1. Their suffixes follow the order 01, 02, 07,
        ' 08, 05, then 11, 12, 17, 18, 15; SQL does not depend on this order.
        sql_update = sql_update & ",J1201 =  " & Decimal.Parse(J1201.Text).ToString()
        sql_update = sql_update & ",J1202 =  " & Decimal.Parse(J1202.Text).ToString()
        sql_update = sql_update & ",J1207 =  " & Decimal.Parse(J1207.Text).ToString()
        sql_update = sql_update & ",J1208 =  " & Decimal.Parse(J1208.Text).ToString()
        sql_update = sql_update & ",J1205 =  " & Decimal.Parse(J1205.Text).ToString()
        sql_update = sql_update & ",J1211 =  " & Decimal.Parse(J1211.Text).ToString()
        sql_update = sql_update & ",J1212 =  " & Decimal.Parse(J1212.Text).ToString()
        sql_update = sql_update & ",J1217 =  " & Decimal.Parse(J1217.Text).ToString()
        sql_update = sql_update & ",J1218 =  " & Decimal.Parse(J1218.Text).ToString()
        sql_update = sql_update & ",J1215 =  " & Decimal.Parse(J1215.Text).ToString()
        ' Group 2 has the same shape as group 1 for rows 01 to 09. It also has a second quoted
        ' text column J2001nn in each row, placed after J2041nn and before J2042nn.
        sql_update = sql_update & ",J2021 =  " & Decimal.Parse(J2021.Text).ToString()
        sql_update = sql_update & ",J2031 =  " & Decimal.Parse(J2031.Text).ToString()
        sql_update = sql_update & ",J204001 = '" & cm.SanitizeSQL(J204001.Text) & "'"
        sql_update = sql_update & ",J204101 =  " & Decimal.Parse(J204101.Text).ToString()
        ' J2001nn is always quoted like J2040nn, so an empty control stores an empty string here.
        sql_update = sql_update & ",J200101 = '" & cm.SanitizeSQL(J200101.Text) & "'"
        sql_update = sql_update & ",J204201 =  " & Decimal.Parse(J204201.Text).ToString()
        sql_update = sql_update & ",J204701 =  " & Decimal.Parse(J204701.Text).ToString()
        sql_update = sql_update & ",J204801 =  " & Decimal.Parse(J204801.Text).ToString()
        sql_update = sql_update & ",J204401 =  " & Decimal.Parse(J204401.Text).ToString()
        sql_update = sql_update & ",J204501 =  " & Decimal.Parse(J204501.Text).ToString()
        sql_update = sql_update & ",J204002 = '" & cm.SanitizeSQL(J204002.Text) & "'"
        sql_update = sql_update & ",J204102 =  " & Decimal.Parse(J204102.Text).ToString()
        sql_update = sql_update & ",J200102 = '" & cm.SanitizeSQL(J200102.Text) & "'"
        sql_update = sql_update & ",J204202 =  " & Decimal.Parse(J204202.Text).ToString()
        sql_update = sql_update & ",J204702 =  " & Decimal.Parse(J204702.Text).ToString()
        sql_update = sql_update & ",J204802 =  " & Decimal.Parse(J204802.Text).ToString()
        sql_update = sql_update & ",J204402 =  " & Decimal.Parse(J204402.Text).ToString()
        sql_update = sql_update & ",J204502 =  " & Decimal.Parse(J204502.Text).ToString()
        sql_update = sql_update & ",J204003 = '" & cm.SanitizeSQL(J204003.Text) & "'"
        sql_update = sql_update & ",J204103 =  " & Decimal.Parse(J204103.Text).ToString()
        sql_update = sql_update & ",J200103 = '" & cm.SanitizeSQL(J200103.Text) & "'"
        sql_update = sql_update & ",J204203 =  " & Decimal.Parse(J204203.Text).ToString()
        sql_update = sql_update & ",J204703 =  " & Decimal.Parse(J204703.Text).ToString()
        sql_update = sql_update & ",J204803 =  " & Decimal.Parse(J204803.Text).ToString()
        sql_update = sql_update & ",J204403 =  " & Decimal.Parse(J204403.Text).ToString()
        sql_update = sql_update & ",J204503 =  " & Decimal.Parse(J204503.Text).ToString()
        sql_update = sql_update & ",J204004 = '" & cm.SanitizeSQL(J204004.Text) & "'"
        sql_update = sql_update & ",J204104 =  " & Decimal.Parse(J204104.Text).ToString()
        sql_update = sql_update & ",J200104 = '" & cm.SanitizeSQL(J200104.Text) & "'"
        sql_update = sql_update & ",J204204 =  " & Decimal.Parse(J204204.Text).ToString()
        sql_update = sql_update & ",J204704 =  " & Decimal.Parse(J204704.Text).ToString()
        sql_update = sql_update & ",J204804 =  " & Decimal.Parse(J204804.Text).ToString()
        sql_update = sql_update & ",J204404 =  " & Decimal.Parse(J204404.Text).ToString()
        sql_update = sql_update & ",J204504 =  " & Decimal.Parse(J204504.Text).ToString()
        sql_update = sql_update & ",J204005 = '" & cm.SanitizeSQL(J204005.Text) & "'"
        sql_update = sql_update & ",J204105 =  " & Decimal.Parse(J204105.Text).ToString()
        sql_update = sql_update & ",J200105 = '" & cm.SanitizeSQL(J200105.Text) & "'"
        sql_update = sql_update & ",J204205 =  " & Decimal.Parse(J204205.Text).ToString()
        sql_update = sql_update & ",J204705 =  " & Decimal.Parse(J204705.Text).ToString()
        sql_update = sql_update & ",J204805 =  " & Decimal.Parse(J204805.Text).ToString()
        sql_update = sql_update & ",J204405 =  " & Decimal.Parse(J204405.Text).ToString()
        sql_update = sql_update & ",J204505 =  " & Decimal.Parse(J204505.Text).ToString()
        sql_update = sql_update & ",J204006 = '" & cm.SanitizeSQL(J204006.Text) & "'"
        sql_update = sql_update & ",J204106 =  " & Decimal.Parse(J204106.Text).ToString()
        sql_update = sql_update & ",J200106 = '" & cm.SanitizeSQL(J200106.Text) & "'"
        sql_update = sql_update & ",J204206 =  " & Decimal.Parse(J204206.Text).ToString()
        sql_update = sql_update & ",J204706 =  " & Decimal.Parse(J204706.Text).ToString()
        sql_update = sql_update & ",J204806 =  " & Decimal.Parse(J204806.Text).ToString()
        sql_update = sql_update & ",J204406 =  " & Decimal.Parse(J204406.Text).ToString()
        sql_update = sql_update & ",J204506 =  " & Decimal.Parse(J204506.Text).ToString()
        sql_update = sql_update & ",J204007 = '" & cm.SanitizeSQL(J204007.Text) & "'"
        sql_update = sql_update & ",J204107 =  " & Decimal.Parse(J204107.Text).ToString()
        sql_update = sql_update & ",J200107 = '" & cm.SanitizeSQL(J200107.Text) & "'"
        sql_update = sql_update & ",J204207 =  " & Decimal.Parse(J204207.Text).ToString()
        sql_update = sql_update & ",J204707 =  " & Decimal.Parse(J204707.Text).ToString()
        sql_update = sql_update & ",J204807 =  " & Decimal.Parse(J204807.Text).ToString()
        sql_update = sql_update & ",J204407 =  " & Decimal.Parse(J204407.Text).ToString()
        sql_update = sql_update & ",J204507 =  " & Decimal.Parse(J204507.Text).ToString()
        sql_update = sql_update & ",J204008 = '" & cm.SanitizeSQL(J204008.Text) & "'"
        sql_update = sql_update & ",J204108 =  " & Decimal.Parse(J204108.Text).ToString()
        sql_update = sql_update & ",J200108 = '" & cm.SanitizeSQL(J200108.Text) & "'"
        sql_update = sql_update & ",J204208 =  " & Decimal.Parse(J204208.Text).ToString()
        sql_update = sql_update & ",J204708 =  " & Decimal.Parse(J204708.Text).ToString()
        sql_update = sql_update & ",J204808 =  " & Decimal.Parse(J204808.Text).ToString()
        sql_update = sql_update & ",J204408 =  " & Decimal.Parse(J204408.Text).ToString()
        sql_update = sql_update & ",J204508 =  " & Decimal.Parse(J204508.Text).ToString()
        sql_update = sql_update & ",J204009 = '" & cm.SanitizeSQL(J204009.Text) & "'"
        sql_update = sql_update & ",J204109 =  " & Decimal.Parse(J204109.Text).ToString()
        sql_update = sql_update & ",J200109 = '" & cm.SanitizeSQL(J200109.Text) & "'"
        sql_update = sql_update & ",J204209 =  " & Decimal.Parse(J204209.Text).ToString()
        sql_update = sql_update & ",J204709 =  " & Decimal.Parse(J204709.Text).ToString()
        sql_update = sql_update & ",J204809 =  " & Decimal.Parse(J204809.Text).ToString()
        sql_update = sql_update & ",J204409 =  " & Decimal.Parse(J204409.Text).ToString()
        sql_update = sql_update & ",J204509 =  " & Decimal.Parse(J204509.Text).ToString()
        ' The ten closing numeric columns of group 2, with the same suffix pattern as J1201 to
        ' J1215.
        sql_update = sql_update & ",J2201 =  " & Decimal.Parse(J2201.Text).ToString()
        sql_update = sql_update & ",J2202 =  " & Decimal.Parse(J2202.Text).ToString()
        sql_update = sql_update & ",J2207 =  " & Decimal.Parse(J2207.Text).ToString()
        sql_update = sql_update & ",J2208 =  " & Decimal.Parse(J2208.Text).ToString()
        sql_update = sql_update & ",J2205 =  " & Decimal.Parse(J2205.Text).ToString()
        sql_update = sql_update & ",J2211 =  " & Decimal.Parse(J2211.Text).ToString()
        sql_update = sql_update & ",J2212 =  " & Decimal.Parse(J2212.Text).ToString()
        sql_update = sql_update & ",J2217 =  " & Decimal.Parse(J2217.Text).ToString()
        sql_update = sql_update & ",J2218 =  " & Decimal.Parse(J2218.Text).ToString()
        sql_update = sql_update & ",J2215 =  " & Decimal.Parse(J2215.Text).ToString()
        ' Writes the new check value gupdchk(0) while the WHERE clause tests the old one, so one
        ' statement both verifies and replaces the token. The second statement writes the same
        ' gupdchk(0) to JISY07032.
        sql_update = sql_update & ",UPDCHK = '" & gupdchk(0) & "'"
        ' gﾈﾝﾄﾞ is written as a quoted literal, and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ as unquoted
        ' numbers. gﾈﾝﾄﾞ is turned into text by the default conversion of &, unlike the spec
        ' button, which formats it with yyyy. Because HCD must lie between 300 and 887, a
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ of 250 or 900 matches no row even if such a row exists. DIV = 00 compares
        ' with the number zero, and the lone " " piece only adds spacing.
        sql_update = sql_update & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " _
           & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
           & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
           & " " _
           & " and   HCD between 300 and 887   and   DIV = 00"
        ' This is an optimistic check. The row is updated only if its stored UPDCHK still equals
        ' gupdchk(1). If UPDCHK has changed since that value was taken, the statement matches zero
        ' rows and writes nothing. The text ends with a semicolon, so nothing further should be
        ' appended to it.
        sql_update = sql_update & " AND UPDCHK = '" & gupdchk(1) & "';"
        Return sql_update
    End Function

    ''' <summary>
    ''' Builds the matching UPDATE for JISY07032, covering groups 3 and 4, the J52xx columns and the
    ''' x191 columns. It uses the same WHERE clause as Sql_Update_Set_01, except that the old check
    ''' value tested is gupdchk(2). None of its text columns turn empty into null, and any bad
    ''' numeric text raises the same Decimal.Parse exceptions.
    ''' </summary>
    Private Function Sql_Update_Set_02() As String
        Dim sql_update As String = "UPDATE JISY07032 SET "

        ' Group 3 has the shape of group 1 but only rows 01 to 07, J304001 through J304507,
        ' followed by ten J32xx numbers.
        sql_update = sql_update & " J3021 =  " & Decimal.Parse(J3021.Text).ToString()
        sql_update = sql_update & ",J3031 =  " & Decimal.Parse(J3031.Text).ToString()
        sql_update = sql_update & ",J304001 = '" & cm.SanitizeSQL(J304001.Text) & "'"
        sql_update = sql_update & ",J304101 =  " & Decimal.Parse(J304101.Text).ToString()
        sql_update = sql_update & ",J304201 =  " & Decimal.Parse(J304201.Text).ToString()
        sql_update = sql_update & ",J304701 =  " & Decimal.Parse(J304701.Text).ToString()
        sql_update = sql_update & ",J304801 =  " & Decimal.Parse(J304801.Text).ToString()
        sql_update = sql_update & ",J304401 =  " & Decimal.Parse(J304401.Text).ToString()
        sql_update = sql_update & ",J304501 =  " & Decimal.Parse(J304501.Text).ToString()
        sql_update = sql_update & ",J304002 = '" & cm.SanitizeSQL(J304002.Text) & "'"
        sql_update = sql_update & ",J304102 =  " & Decimal.Parse(J304102.Text).ToString()
        sql_update = sql_update & ",J304202 =  " & Decimal.Parse(J304202.Text).ToString()
        sql_update = sql_update & ",J304702 =  " & Decimal.Parse(J304702.Text).ToString()
        sql_update = sql_update & ",J304802 =  " & Decimal.Parse(J304802.Text).ToString()
        sql_update = sql_update & ",J304402 =  " & Decimal.Parse(J304402.Text).ToString()
        sql_update = sql_update & ",J304502 =  " & Decimal.Parse(J304502.Text).ToString()
        sql_update = sql_update & ",J304003 = '" & cm.SanitizeSQL(J304003.Text) & "'"
        sql_update = sql_update & ",J304103 =  " & Decimal.Parse(J304103.Text).ToString()
        sql_update = sql_update & ",J304203 =  " & Decimal.Parse(J304203.Text).ToString()
        sql_update = sql_update & ",J304703 =  " & Decimal.Parse(J304703.Text).ToString()
        sql_update = sql_update & ",J304803 =  " & Decimal.Parse(J304803.Text).ToString()
        sql_update = sql_update & ",J304403 =  " & Decimal.Parse(J304403.Text).ToString()
        sql_update = sql_update & ",J304503 =  " & Decimal.Parse(J304503.Text).ToString()
        sql_update = sql_update & ",J304004 = '" & cm.SanitizeSQL(J304004.Text) & "'"
        sql_update = sql_update & ",J304104 =  " & Decimal.Parse(J304104.Text).ToString()
        sql_update = sql_update & ",J304204 =  " & Decimal.Parse(J304204.Text).ToString()
        sql_update = sql_update & ",J304704 =  " & Decimal.Parse(J304704.Text).ToString()
        sql_update = sql_update & ",J304804 =  " & Decimal.Parse(J304804.Text).ToString()
        sql_update = sql_update & ",J304404 =  " & Decimal.Parse(J304404.Text).ToString()
        sql_update = sql_update & ",J304504 =  " & Decimal.Parse(J304504.Text).ToString()
        sql_update = sql_update & ",J304005 = '" & cm.SanitizeSQL(J304005.Text) & "'"
        sql_update = sql_update & ",J304105 =  " & Decimal.Parse(J304105.Text).ToString()
        sql_update = sql_update & ",J304205 =  " & Decimal.Parse(J304205.Text).ToString()
        sql_update = sql_update & ",J304705 =  " & Decimal.Parse(J304705.Text).ToString()
        sql_update = sql_update & ",J304805 =  " & Decimal.Parse(J304805.Text).ToString()
        sql_update = sql_update & ",J304405 =  " & Decimal.Parse(J304405.Text).ToString()
        sql_update = sql_update & ",J304505 =  " & Decimal.Parse(J304505.Text).ToString()
        sql_update = sql_update & ",J304006 = '" & cm.SanitizeSQL(J304006.Text) & "'"
        sql_update = sql_update & ",J304106 =  " & Decimal.Parse(J304106.Text).ToString()
        sql_update = sql_update & ",J304206 =  " & Decimal.Parse(J304206.Text).ToString()
        sql_update = sql_update & ",J304706 =  " & Decimal.Parse(J304706.Text).ToString()
        sql_update = sql_update & ",J304806 =  " & Decimal.Parse(J304806.Text).ToString()
        sql_update = sql_update & ",J304406 =  " & Decimal.Parse(J304406.Text).ToString()
        sql_update = sql_update & ",J304506 =  " & Decimal.Parse(J304506.Text).ToString()
        sql_update = sql_update & ",J304007 = '" & cm.SanitizeSQL(J304007.Text) & "'"
        sql_update = sql_update & ",J304107 =  " & Decimal.Parse(J304107.Text).ToString()
        sql_update = sql_update & ",J304207 =  " & Decimal.Parse(J304207.Text).ToString()
        sql_update = sql_update & ",J304707 =  " & Decimal.Parse(J304707.Text).ToString()
        sql_update = sql_update & ",J304807 =  " & Decimal.Parse(J304807.Text).ToString()
        sql_update = sql_update & ",J304407 =  " & Decimal.Parse(J304407.Text).ToString()
        sql_update = sql_update & ",J304507 =  " & Decimal.Parse(J304507.Text).ToString()
        ' The ten closing numeric columns of group 3, with the same suffix order as the other
        ' groups.
        sql_update = sql_update & ",J3201 =  " & Decimal.Parse(J3201.Text).ToString()
        sql_update = sql_update & ",J3202 =  " & Decimal.Parse(J3202.Text).ToString()
        sql_update = sql_update & ",J3207 =  " & Decimal.Parse(J3207.Text).ToString()
        sql_update = sql_update & ",J3208 =  " & Decimal.Parse(J3208.Text).ToString()
        sql_update = sql_update & ",J3205 =  " & Decimal.Parse(J3205.Text).ToString()
        sql_update = sql_update & ",J3211 =  " & Decimal.Parse(J3211.Text).ToString()
        sql_update = sql_update & ",J3212 =  " & Decimal.Parse(J3212.Text).ToString()
        sql_update = sql_update & ",J3217 =  " & Decimal.Parse(J3217.Text).ToString()
        sql_update = sql_update & ",J3218 =  " & Decimal.Parse(J3218.Text).ToString()
        sql_update = sql_update & ",J3215 =  " & Decimal.Parse(J3215.Text).ToString()
        ' Group 4 also covers only rows 01 to 07 and ends with ten J42xx numbers.
        sql_update = sql_update & ",J4021 =  " & Decimal.Parse(J4021.Text).ToString()
        sql_update = sql_update & ",J4031 =  " & Decimal.Parse(J4031.Text).ToString()
        sql_update = sql_update & ",J404001 = '" & cm.SanitizeSQL(J404001.Text) & "'"
        sql_update = sql_update & ",J404101 =  " & Decimal.Parse(J404101.Text).ToString()
        sql_update = sql_update & ",J404201 =  " & Decimal.Parse(J404201.Text).ToString()
        sql_update = sql_update & ",J404701 =  " & Decimal.Parse(J404701.Text).ToString()
        sql_update = sql_update & ",J404801 =  " & Decimal.Parse(J404801.Text).ToString()
        sql_update = sql_update & ",J404401 =  " & Decimal.Parse(J404401.Text).ToString()
        sql_update = sql_update & ",J404501 =  " & Decimal.Parse(J404501.Text).ToString()
        sql_update = sql_update & ",J404002 = '" & cm.SanitizeSQL(J404002.Text) & "'"
        sql_update = sql_update & ",J404102 =  " & Decimal.Parse(J404102.Text).ToString()
        sql_update = sql_update & ",J404202 =  " & Decimal.Parse(J404202.Text).ToString()
        sql_update = sql_update & ",J404702 =  " & Decimal.Parse(J404702.Text).ToString()
        sql_update = sql_update & ",J404802 =  " & Decimal.Parse(J404802.Text).ToString()
        sql_update = sql_update & ",J404402 =  " & Decimal.Parse(J404402.Text).ToString()
        sql_update = sql_update & ",J404502 =  " & Decimal.Parse(J404502.Text).ToString()
        sql_update = sql_update & ",J404003 = '" & cm.SanitizeSQL(J404003.Text) & "'"
        sql_update = sql_update & ",J404103 =  " & Decimal.Parse(J404103.Text).ToString()
        sql_update = sql_update & ",J404203 =  " & Decimal.Parse(J404203.Text).ToString()
        sql_update = sql_update & ",J404703 =  " & Decimal.Parse(J404703.Text).ToString()
        sql_update = sql_update & ",J404803 =  " & Decimal.Parse(J404803.Text).ToString()
        sql_update = sql_update & ",J404403 =  " & Decimal.Parse(J404403.Text).ToString()
        sql_update = sql_update & ",J404503 =  " & Decimal.Parse(J404503.Text).ToString()
        sql_update = sql_update & ",J404004 = '" & cm.SanitizeSQL(J404004.Text) & "'"
        sql_update = sql_update & ",J404104 =  " & Decimal.Parse(J404104.Text).ToString()
        sql_update = sql_update & ",J404204 =  " & Decimal.Parse(J404204.Text).ToString()
        sql_update = sql_update & ",J404704 =  " & Decimal.Parse(J404704.Text).ToString()
        sql_update = sql_update & ",J404804 =  " & Decimal.Parse(J404804.Text).ToString()
        sql_update = sql_update & ",J404404 =  " & Decimal.Parse(J404404.Text).ToString()
        sql_update = sql_update & ",J404504 =  " & Decimal.Parse(J404504.Text).ToString()
        sql_update = sql_update & ",J404005 = '" & cm.SanitizeSQL(J404005.Text) & "'"
        sql_update = sql_update & ",J404105 =  " & Decimal.Parse(J404105.Text).ToString()
        sql_update = sql_update & ",J404205 =  " & Decimal.Parse(J404205.Text).ToString()
        sql_update = sql_update & ",J404705 =  " & Decimal.Parse(J404705.Text).ToString()
        sql_update = sql_update & ",J404805 =  " & Decimal.Parse(J404805.Text).ToString()
        sql_update = sql_update & ",J404405 =  " & Decimal.Parse(J404405.Text).ToString()
        sql_update = sql_update & ",J404505 =  " & Decimal.Parse(J404505.Text).ToString()
        sql_update = sql_update & ",J404006 = '" & cm.SanitizeSQL(J404006.Text) & "'"
        sql_update = sql_update & ",J404106 =  " & Decimal.Parse(J404106.Text).ToString()
        sql_update = sql_update & ",J404206 =  " & Decimal.Parse(J404206.Text).ToString()
        sql_update = sql_update & ",J404706 =  " & Decimal.Parse(J404706.Text).ToString()
        sql_update = sql_update & ",J404806 =  " & Decimal.Parse(J404806.Text).ToString()
        sql_update = sql_update & ",J404406 =  " & Decimal.Parse(J404406.Text).ToString()
        sql_update = sql_update & ",J404506 =  " & Decimal.Parse(J404506.Text).ToString()
        sql_update = sql_update & ",J404007 = '" & cm.SanitizeSQL(J404007.Text) & "'"
        sql_update = sql_update & ",J404107 =  " & Decimal.Parse(J404107.Text).ToString()
        sql_update = sql_update & ",J404207 =  " & Decimal.Parse(J404207.Text).ToString()
        sql_update = sql_update & ",J404707 =  " & Decimal.Parse(J404707.Text).ToString()
        sql_update = sql_update & ",J404807 =  " & Decimal.Parse(J404807.Text).ToString()
        sql_update = sql_update & ",J404407 =  " & Decimal.Parse(J404407.Text).ToString()
        sql_update = sql_update & ",J404507 =  " & Decimal.Parse(J404507.Text).ToString()
        sql_update = sql_update & ",J4201 =  " & Decimal.Parse(J4201.Text).ToString()
        sql_update = sql_update & ",J4202 =  " & Decimal.Parse(J4202.Text).ToString()
        sql_update = sql_update & ",J4207 =  " & Decimal.Parse(J4207.Text).ToString()
        sql_update = sql_update & ",J4208 =  " & Decimal.Parse(J4208.Text).ToString()
        sql_update = sql_update & ",J4205 =  " & Decimal.Parse(J4205.Text).ToString()
        sql_update = sql_update & ",J4211 =  " & Decimal.Parse(J4211.Text).ToString()
        sql_update = sql_update & ",J4212 =  " & Decimal.Parse(J4212.Text).ToString()
        sql_update = sql_update & ",J4217 =  " & Decimal.Parse(J4217.Text).ToString()
        sql_update = sql_update & ",J4218 =  " & Decimal.Parse(J4218.Text).ToString()
        sql_update = sql_update & ",J4215 =  " & Decimal.Parse(J4215.Text).ToString()
        ' Eight numeric J52xx columns. Unlike groups 1 to 4, they have no row block, and the set
        ' includes J5213, J5219 and J5220.
        sql_update = sql_update & ",J5211 =  " & Decimal.Parse(J5211.Text).ToString()
        sql_update = sql_update & ",J5212 =  " & Decimal.Parse(J5212.Text).ToString()
        sql_update = sql_update & ",J5217 =  " & Decimal.Parse(J5217.Text).ToString()
        sql_update = sql_update & ",J5219 =  " & Decimal.Parse(J5219.Text).ToString()
        sql_update = sql_update & ",J5215 =  " & Decimal.Parse(J5215.Text).ToString()
        sql_update = sql_update & ",J5213 =  " & Decimal.Parse(J5213.Text).ToString()
        sql_update = sql_update & ",J5218 =  " & Decimal.Parse(J5218.Text).ToString()
        sql_update = sql_update & ",J5220 =  " & Decimal.Parse(J5220.Text).ToString()
        ' This table stores one x191 column for each of groups 1 to 5, including groups 1 and 2,
        ' whose other columns go to JISY07031.
        sql_update = sql_update & ",J1191 =  " & Decimal.Parse(J1191.Text).ToString()
        sql_update = sql_update & ",J2191 =  " & Decimal.Parse(J2191.Text).ToString()
        sql_update = sql_update & ",J3191 =  " & Decimal.Parse(J3191.Text).ToString()
        sql_update = sql_update & ",J4191 =  " & Decimal.Parse(J4191.Text).ToString()
        sql_update = sql_update & ",J5191 =  " & Decimal.Parse(J5191.Text).ToString()

        ' This is the same new token as in the first statement, so once both updates succeed, both
        ' rows carry gupdchk(0) as their UPDCHK.
        sql_update = sql_update & ",UPDCHK = '" & gupdchk(0) & "'"
        sql_update = sql_update & "  where NENDO =  '" & gﾈﾝﾄﾞ & "' " _
           & "  and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
           & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
           & " " _
           & " and   HCD between 300 and 887   and   DIV = 00"
        ' This row is tested against its own old value, gupdchk(2), so the check values of the two
        ' tables are tracked separately.
        sql_update = sql_update & " AND UPDCHK = '" & gupdchk(2) & "';"
        Return sql_update
    End Function

    ''' <summary>
    ''' Runs only Data_Check; this handler opens no connection and saves nothing.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Data_Check()
    End Sub

    ''' <summary>
    ''' Saves the page in one transaction, and only when Gamen_Check returns True. Data_Update, the
    ''' ClsKousin calls and Data_Set all get objDBCA, which holds the transaction begun here. A
    ''' throw at any step skips the commit and leads to the rollback in the catch block.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        Dim objDBCA As New OdbcDbIf
        ' Holds the three check values as they were before this attempt. The catch block uses them
        ' to restore slots 1 and 2, whatever the steps in the Try did to gupdchk.
        Dim UpdChk As String() = New String() {String.Empty, String.Empty, String.Empty}
        ' Gives this handler's own name, used as the method field in the error log and as the
        ' title of the error message.
        Dim method As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        If (Gamen_Check() = True) Then

            ' The values are copied one by one, because assigning the array itself would copy only
            ' the reference, and later changes to gupdchk would show through UpdChk.
            UpdChk(0) = gupdchk(0)
            UpdChk(1) = gupdchk(1)
            UpdChk(2) = gupdchk(2)

            Try
                ' DB Connect
                objDBCA.Connect("kokuho", "kokuho", "kokuho", -1)
                ' The transaction starts before any write, so every later statement on objDBCA
                ' belongs to it.
                objDBCA.BeginTransaction()

                ' Runs before ClsKousin receives the same objDBCA, so the order of these calls is
                ' the order of their work within the one transaction.
                Data_Update(objDBCA)

                ' ClsKousin is built on the open objDBCA and then given the same three key values
                ' that select the row in the UPDATE statements. These are set before J06031更51 and
                ' J06031更52 are called, each with 0.
                Dim objSho51_52 As ClsKousin = New ClsKousin(objDBCA)

                objSho51_52.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                objSho51_52.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                objSho51_52.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

                objSho51_52.J06031更51(0)

                objSho51_52.J06031更52(0)

                ' Data_Set is the last step before commit and also takes objDBCA, so it runs
                ' inside the same transaction.
                Data_Set(objDBCA)

                ' The commit is reached only if every step above returned without throwing. After
                ' it, the client script on the back button is cleared, a confirmation is shown,
                ' and focus moves to that button.
                objDBCA.CommitTransaction()
                戻るボタン.OnClientClick = ""

                JMsgBox("データ登録", "入力したデータを登録しました。")
                戻るボタン.Focus()

            Catch ex As Exception
                ' After a failure, slot 0 is emptied and slots 1 and 2 get back their values from
                ' before the attempt; the array is then stored in Session("UpdChk"). For example,
                ' with check values A, B and C before the click, the session afterwards holds
                ' empty, B and C.
                gupdchk(0) = String.Empty
                gupdchk(1) = UpdChk(1)
                gupdchk(2) = UpdChk(2)
                Session("UpdChk") = gupdchk

                ' Undoes every write made in objDBCA's transaction since BeginTransaction, so no
                ' partial save stays in either table.
                objDBCA.RollbackTransaction()

                ' エラーログの書き込み
                Dim client_ip As String = System.Web.HttpContext.Current.Request.UserHostAddress
                ' The browser name and version are joined with no separator between them.
                Dim client_browser As String = Request.Browser.Browser + Request.Browser.Version
                ' Passes seven values to String.Format in this order: client IP, browser, guserid,
                ' the fixed page name J06031画, this method's name, ex.Source and ex.Message.
                ' cm.ErrorLogMessageFormat picks them by placeholder index, so its indexes must
                ' match this order.
                cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, client_ip, client_browser, guserid, "J06031画",
                 method, ex.Source, ex.Message)) '例外をログ出力
                ' Shows the exception message to the user, with the handler name as the title.
                JMsgBox(method, ex.Message)
            Finally
                ' Runs on success and on failure alike, including when Connect itself throws.
                objDBCA.Disconnect()
            End Try
        End If
    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' Builds the PDF path from the four-digit year of gﾈﾝﾄﾞ, so a gﾈﾝﾄﾞ in year YYYY opens
        ' PDF/J060301_YYYY.pdf, and each year needs its own file under that relative path.
        Window_Open("PDF/J060301_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

End Class
