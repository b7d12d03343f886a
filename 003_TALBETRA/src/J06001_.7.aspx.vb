' Builds, without running it, one SQL UPDATE statement for table JISY07001 from the Text of this
' page's input controls. The statement is returned to the caller as a string. Numeric fields go
' through Decimal.Parse and are written unquoted. Text fields go through cm.SanitizeSQL and are
' wrapped in single quotes. The target row comes from gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. The
' UPDCHK pair in gupdchk makes the update apply only while the stored check value is unchanged, so
' both entries of gupdchk and all controls must be filled before the call.
Imports System.Data.SqlClient

Partial Public Class J06001画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' The result is built up in the implicit function-name variable, one column assignment per
    ''' statement. It takes no parameters and reads every value straight from the controls. Only the
    ''' first pair after SET lacks a leading comma; every later fragment starts with one, so the
    ''' list never ends in a stray comma. A new column must follow that pattern. The order of pairs
    ''' inside SET does not change what the database does.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        Sql_Update_Set_01 = "UPDATE JISY07001 SET "
        ' Decimal.Parse uses the current culture and accepts surrounding spaces, a sign and group
        ' separators. For example, " 1,200.50 " becomes 1200.50 and is written as 1200.50; the
        ' scale is kept, so "5.0" stays 5.0. Empty or non-numeric Text throws a FormatException.
        ' The whole build then stops and no statement is returned. This holds for every
        ' Decimal.Parse line below.
        Sql_Update_Set_01 &= " J0011 =  " & Decimal.Parse(J0011.Text).ToString
        ' J0012 and J0019 are the only columns set to SQL null when their box is empty; every
        ' other text column gets a quoted value even when empty. IIf evaluates both branches, so
        ' cm.SanitizeSQL runs on the text even when it is "". The Object that IIf returns is
        ' turned back into a string by the & operator.
        Sql_Update_Set_01 &= ",J0012 = " & IIf(J0012.Text = "", "null", "'" & cm.SanitizeSQL(J0012.Text) & "'")
        Sql_Update_Set_01 &= ",J0015 =  " & Decimal.Parse(J0015.Text).ToString
        Sql_Update_Set_01 &= ",J0019 = " & IIf(J0019.Text = "", "null", "'" & cm.SanitizeSQL(J0019.Text) & "'")
        Sql_Update_Set_01 &= ",J0022 =  " & Decimal.Parse(J0022.Text).ToString
        ' Like J0011, J0015 and J0022, these are single numeric columns outside the repeated
        ' groups, so an empty box here also aborts the whole statement.
        Sql_Update_Set_01 &= ",J1021 =  " & Decimal.Parse(J1021.Text).ToString
        Sql_Update_Set_01 &= ",J1031 =  " & Decimal.Parse(J1031.Text).ToString
        ' This opens the first of fifteen repeated groups, suffixes 01 to 15. Each group is one
        ' quoted text column in the J1040 series followed by six numeric columns in the order 41,
        ' 42, 47, 48, 44, 45. An empty text box here is stored as '' rather than null.
        Sql_Update_Set_01 &= ",J104001 = '" & cm.SanitizeSQL(J104001.Text) & "'"   '科目
        ' All six numeric members of a group must be filled. A single blank box in any of the
        ' fifteen groups makes Decimal.Parse throw, so the page cannot save a partially filled
        ' group.
        Sql_Update_Set_01 &= ",J104101 =  " & Decimal.Parse(J104101.Text).ToString
        Sql_Update_Set_01 &= ",J104201 =  " & Decimal.Parse(J104201.Text).ToString
        Sql_Update_Set_01 &= ",J104701 =  " & Decimal.Parse(J104701.Text).ToString
        Sql_Update_Set_01 &= ",J104801 =  " & Decimal.Parse(J104801.Text).ToString
        Sql_Update_Set_01 &= ",J104401 =  " & Decimal.Parse(J104401.Text).ToString
        Sql_Update_Set_01 &= ",J104501 =  " & Decimal.Parse(J104501.Text).ToString
        Sql_Update_Set_01 &= ",J104002 = '" & cm.SanitizeSQL(J104002.Text) & "'"   '科目
        Sql_Update_Set_01 &= ",J104102 =  " & Decimal.Parse(J104102.Text).ToString
        Sql_Update_Set_01 &= ",J104202 =  " & Decimal.Parse(J104202.Text).ToString
        Sql_Update_Set_01 &= ",J104702 =  " & Decimal.Parse(J104702.Text).ToString
        Sql_Update_Set_01 &= ",J104802 =  " & Decimal.Parse(J104802.Text).ToString
        Sql_Update_Set_01 &= ",J104402 =  " & Decimal.Parse(J104402.Text).ToString
        Sql_Update_Set_01 &= ",J104502 =  " & Decimal.Parse(J104502.Text).ToString
        Sql_Update_Set_01 &= ",J104003 = '" & cm.SanitizeSQL(J104003.Text) & "'"   '科目
        Sql_Update_Set_01 &= ",J104103 =  " & Decimal.Parse(J104103.Text).ToString
        Sql_Update_Set_01 &= ",J104203 =  " & Decimal.Parse(J104203.Text).ToString
        Sql_Update_Set_01 &= ",J104703 =  " & Decimal.Parse(J104703.Text).ToString
        Sql_Update_Set_01 &= ",J104803 =  " & Decimal.Parse(J104803.Text).ToString
        Sql_Update_Set_01 &= ",J104403 =  " & Decimal.Parse(J104403.Text).ToString
        Sql_Update_Set_01 &= ",J104503 =  " & Decimal.Parse(J104503.Text).ToString
        Sql_Update_Set_01 &= ",J104004 = '" & cm.SanitizeSQL(J104004.Text) & "'"   '科目
        Sql_Update_Set_01 &= ",J104104 =  " & Decimal.Parse(J104104.Text).ToString
        Sql_Update_Set_01 &= ",J104204 =  " & Decimal.Parse(J104204.Text).ToString
        Sql_Update_Set_01 &= ",J104704 =  " & Decimal.Parse(J104704.Text).ToString
        Sql_Update_Set_01 &= ",J104804 =  " & Decimal.Parse(J104804.Text).ToString
        Sql_Update_Set_01 &= ",J104404 =  " & Decimal.Parse(J104404.Text).ToString
        Sql_Update_Set_01 &= ",J104504 =  " & Decimal.Parse(J104504.Text).ToString
        ' Within a group, the column suffix and the control suffix must match. A copied line that
        ' keeps the wrong suffix would still produce valid SQL but would move a value into another
        ' group's column with no error.
        Sql_Update_Set_01 &= ",J104005 = '" & cm.SanitizeSQL(J104005.Text) & "'"   '科目
        Sql_Update_Set_01 &= ",J104105 =  " & Decimal.Parse(J104105.Text).ToString
        Sql_Update_Set_01 &= ",J104205 =  " & Decimal.Parse(J104205.Text).ToString
        Sql_Update_Set_01 &= ",J104705 =  " & Decimal.Parse(J104705.Text).ToString
        Sql_Update_Set_01 &= ",J104805 =  " & Decimal.Parse(J104805.Text).ToString
        Sql_Update_Set_01 &= ",J104405 =  " & Decimal.Parse(J104405.Text).ToString
        Sql_Update_Set_01 &= ",J104505 =  " & Decimal.Parse(J104505.Text).ToString
        Sql_Update_Set_01 &= ",J104006 = '" & cm.SanitizeSQL(J104006.Text) & "'"   '科目
        Sql_Update_Set_01 &= ",J104106 =  " & Decimal.Parse(J104106.Text).ToString
        Sql_Update_Set_01 &= ",J104206 =  " & Decimal.Parse(J104206.Text).ToString
        Sql_Update_Set_01 &= ",J104706 =  " & Decimal.Parse(J104706.Text).ToString
        Sql_Update_Set_01 &= ",J104806 =  " & Decimal.Parse(J104806.Text).ToString
        Sql_Update_Set_01 &= ",J104406 =  " & Decimal.Parse(J104406.Text).ToString
        Sql_Update_Set_01 &= ",J104506 =  " & Decimal.Parse(J104506.Text).ToString
        Sql_Update_Set_01 &= ",J104007 = '" & cm.SanitizeSQL(J104007.Text) & "'"   '科目
        Sql_Update_Set_01 &= ",J104107 =  " & Decimal.Parse(J104107.Text).ToString
        Sql_Update_Set_01 &= ",J104207 =  " & Decimal.Parse(J104207.Text).ToString
        Sql_Update_Set_01 &= ",J104707 =  " & Decimal.Parse(J104707.Text).ToString
        Sql_Update_Set_01 &= ",J104807 =  " & Decimal.Parse(J104807.Text).ToString
        Sql_Update_Set_01 &= ",J104407 =  " & Decimal.Parse(J104407.Text).ToString
        Sql_Update_Set_01 &= ",J104507 =  " & Decimal.Parse(J104507.Text).ToString
        Sql_Update_Set_01 &= ",J104008 = '" & cm.SanitizeSQL(J104008.Text) & "'"   '科目
        Sql_Update_Set_01 &= ",J104108 =  " & Decimal.Parse(J104108.Text).ToString
        Sql_Update_Set_01 &= ",J104208 =  " & Decimal.Parse(J104208.Text).ToString
        Sql_Update_Set_01 &= ",J104708 =  " & Decimal.Parse(J104708.Text).ToString
        Sql_Update_Set_01 &= ",J104808 =  " & Decimal.Parse(J104808.Text).ToString
        Sql_Update_Set_01 &= ",J104408 =  " & Decimal.Parse(J104408.Text).ToString
        Sql_Update_Set_01 &= ",J104508 =  " & Decimal.Parse(J104508.Text).ToString
        Sql_Update_Set_01 &= ",J104009 = '" & cm.SanitizeSQL(J104009.Text) & "'"   '科目
        Sql_Update_Set_01 &= ",J104109 =  " & Decimal.Parse(J104109.Text).ToString
        Sql_Update_Set_01 &= ",J104209 =  " & Decimal.Parse(J104209.Text).ToString
        Sql_Update_Set_01 &= ",J104709 =  " & Decimal.Parse(J104709.Text).ToString
        Sql_Update_Set_01 &= ",J104809 =  " & Decimal.Parse(J104809.Text).ToString
        Sql_Update_Set_01 &= ",J104409 =  " & Decimal.Parse(J104409.Text).ToString
        Sql_Update_Set_01 &= ",J104509 =  " & Decimal.Parse(J104509.Text).ToString
        Sql_Update_Set_01 &= ",J104010 = '" & cm.SanitizeSQL(J104010.Text) & "'"   '科目
        Sql_Update_Set_01 &= ",J104110 =  " & Decimal.Parse(J104110.Text).ToString
        Sql_Update_Set_01 &= ",J104210 =  " & Decimal.Parse(J104210.Text).ToString
        Sql_Update_Set_01 &= ",J104710 =  " & Decimal.Parse(J104710.Text).ToString
        Sql_Update_Set_01 &= ",J104810 =  " & Decimal.Parse(J104810.Text).ToString
        Sql_Update_Set_01 &= ",J104410 =  " & Decimal.Parse(J104410.Text).ToString
        Sql_Update_Set_01 &= ",J104510 =  " & Decimal.Parse(J104510.Text).ToString
        ' The groups are written out one by one with no loop. Adding a sixteenth group means
        ' adding all seven lines and the matching controls; otherwise the reference fails to
        ' compile.
        Sql_Update_Set_01 &= ",J104011 = '" & cm.SanitizeSQL(J104011.Text) & "'"   '科目
        Sql_Update_Set_01 &= ",J104111 =  " & Decimal.Parse(J104111.Text).ToString
        Sql_Update_Set_01 &= ",J104211 =  " & Decimal.Parse(J104211.Text).ToString
        Sql_Update_Set_01 &= ",J104711 =  " & Decimal.Parse(J104711.Text).ToString
        Sql_Update_Set_01 &= ",J104811 =  " & Decimal.Parse(J104811.Text).ToString
        Sql_Update_Set_01 &= ",J104411 =  " & Decimal.Parse(J104411.Text).ToString
        Sql_Update_Set_01 &= ",J104511 =  " & Decimal.Parse(J104511.Text).ToString
        Sql_Update_Set_01 &= ",J104012 = '" & cm.SanitizeSQL(J104012.Text) & "'"   '科目
        Sql_Update_Set_01 &= ",J104112 =  " & Decimal.Parse(J104112.Text).ToString
        Sql_Update_Set_01 &= ",J104212 =  " & Decimal.Parse(J104212.Text).ToString
        Sql_Update_Set_01 &= ",J104712 =  " & Decimal.Parse(J104712.Text).ToString
        Sql_Update_Set_01 &= ",J104812 =  " & Decimal.Parse(J104812.Text).ToString
        Sql_Update_Set_01 &= ",J104412 =  " & Decimal.Parse(J104412.Text).ToString
        Sql_Update_Set_01 &= ",J104512 =  " & Decimal.Parse(J104512.Text).ToString
        Sql_Update_Set_01 &= ",J104013 = '" & cm.SanitizeSQL(J104013.Text) & "'"   '科目
        Sql_Update_Set_01 &= ",J104113 =  " & Decimal.Parse(J104113.Text).ToString
        Sql_Update_Set_01 &= ",J104213 =  " & Decimal.Parse(J104213.Text).ToString
        Sql_Update_Set_01 &= ",J104713 =  " & Decimal.Parse(J104713.Text).ToString
        Sql_Update_Set_01 &= ",J104813 =  " & Decimal.Parse(J104813.Text).ToString
        Sql_Update_Set_01 &= ",J104413 =  " & Decimal.Parse(J104413.Text).ToString
        Sql_Update_Set_01 &= ",J104513 =  " & Decimal.Parse(J104513.Text).ToString
        Sql_Update_Set_01 &= ",J104014 = '" & cm.SanitizeSQL(J104014.Text) & "'"   '科目
        Sql_Update_Set_01 &= ",J104114 =  " & Decimal.Parse(J104114.Text).ToString
        Sql_Update_Set_01 &= ",J104214 =  " & Decimal.Parse(J104214.Text).ToString
        Sql_Update_Set_01 &= ",J104714 =  " & Decimal.Parse(J104714.Text).ToString
        Sql_Update_Set_01 &= ",J104814 =  " & Decimal.Parse(J104814.Text).ToString
        Sql_Update_Set_01 &= ",J104414 =  " & Decimal.Parse(J104414.Text).ToString
        Sql_Update_Set_01 &= ",J104514 =  " & Decimal.Parse(J104514.Text).ToString
        ' This is the last group of the J10 section. After its six numeric lines the J12 columns
        ' follow.
        Sql_Update_Set_01 &= ",J104015 = '" & cm.SanitizeSQL(J104015.Text) & "'"   '科目
        Sql_Update_Set_01 &= ",J104115 =  " & Decimal.Parse(J104115.Text).ToString
        Sql_Update_Set_01 &= ",J104215 =  " & Decimal.Parse(J104215.Text).ToString
        Sql_Update_Set_01 &= ",J104715 =  " & Decimal.Parse(J104715.Text).ToString
        Sql_Update_Set_01 &= ",J104815 =  " & Decimal.Parse(J104815.Text).ToString
        Sql_Update_Set_01 &= ",J104415 =  " & Decimal.Parse(J104415.Text).ToString
        Sql_Update_Set_01 &= ",J104515 =  " & Decimal.Parse(J104515.Text).ToString
        ' These are eleven numeric columns: 01, 02, 07, 08, 05, then 11, 12, 17, 18, 15, 21. They
        ' use the same suffix order as the group members, with 05 placed after 08. Each must
        ' parse, like the group values.
        Sql_Update_Set_01 &= ",J1201 =  " & Decimal.Parse(J1201.Text).ToString
        Sql_Update_Set_01 &= ",J1202 =  " & Decimal.Parse(J1202.Text).ToString
        Sql_Update_Set_01 &= ",J1207 =  " & Decimal.Parse(J1207.Text).ToString
        Sql_Update_Set_01 &= ",J1208 =  " & Decimal.Parse(J1208.Text).ToString
        Sql_Update_Set_01 &= ",J1205 =  " & Decimal.Parse(J1205.Text).ToString
        Sql_Update_Set_01 &= ",J1211 =  " & Decimal.Parse(J1211.Text).ToString
        Sql_Update_Set_01 &= ",J1212 =  " & Decimal.Parse(J1212.Text).ToString
        Sql_Update_Set_01 &= ",J1217 =  " & Decimal.Parse(J1217.Text).ToString
        Sql_Update_Set_01 &= ",J1218 =  " & Decimal.Parse(J1218.Text).ToString
        Sql_Update_Set_01 &= ",J1215 =  " & Decimal.Parse(J1215.Text).ToString
        Sql_Update_Set_01 &= ",J1221 =  " & Decimal.Parse(J1221.Text).ToString
        ' The second section begins here and mirrors the first with a leading 2 instead of 1.
        ' J200101 is the one text column placed between the two single numeric columns J2021 and
        ' J2031.
        Sql_Update_Set_01 &= ",J2021 =  " & Decimal.Parse(J2021.Text).ToString
        Sql_Update_Set_01 &= ",J200101 = '" & cm.SanitizeSQL(J200101.Text) & "'"
        Sql_Update_Set_01 &= ",J2031 =  " & Decimal.Parse(J2031.Text).ToString
        ' The J2001 text series continues here. Each of J200102 to J200115 is written just before
        ' the J2040 group whose suffix is one lower, so J200102 precedes group 01. The pairing is
        ' only positional; the SQL would be the same in any order.
        Sql_Update_Set_01 &= ",J200102 = '" & cm.SanitizeSQL(J200102.Text) & "'"   'あ
        ' The J2040 groups repeat the J1040 layout: fifteen groups of one quoted text column and
        ' six numeric columns in the order 41, 42, 47, 48, 44, 45.
        Sql_Update_Set_01 &= ",J204001 = '" & cm.SanitizeSQL(J204001.Text) & "'"
        Sql_Update_Set_01 &= ",J204101 =  " & Decimal.Parse(J204101.Text).ToString
        Sql_Update_Set_01 &= ",J204201 =  " & Decimal.Parse(J204201.Text).ToString
        Sql_Update_Set_01 &= ",J204701 =  " & Decimal.Parse(J204701.Text).ToString
        Sql_Update_Set_01 &= ",J204801 =  " & Decimal.Parse(J204801.Text).ToString
        Sql_Update_Set_01 &= ",J204401 =  " & Decimal.Parse(J204401.Text).ToString
        Sql_Update_Set_01 &= ",J204501 =  " & Decimal.Parse(J204501.Text).ToString
        Sql_Update_Set_01 &= ",J200103 = '" & cm.SanitizeSQL(J200103.Text) & "'"   'い
        Sql_Update_Set_01 &= ",J204002 = '" & cm.SanitizeSQL(J204002.Text) & "'"
        Sql_Update_Set_01 &= ",J204102 =  " & Decimal.Parse(J204102.Text).ToString
        Sql_Update_Set_01 &= ",J204202 =  " & Decimal.Parse(J204202.Text).ToString
        Sql_Update_Set_01 &= ",J204702 =  " & Decimal.Parse(J204702.Text).ToString
        Sql_Update_Set_01 &= ",J204802 =  " & Decimal.Parse(J204802.Text).ToString
        Sql_Update_Set_01 &= ",J204402 =  " & Decimal.Parse(J204402.Text).ToString
        Sql_Update_Set_01 &= ",J204502 =  " & Decimal.Parse(J204502.Text).ToString
        Sql_Update_Set_01 &= ",J200104 = '" & cm.SanitizeSQL(J200104.Text) & "'"   'う
        Sql_Update_Set_01 &= ",J204003 = '" & cm.SanitizeSQL(J204003.Text) & "'"
        Sql_Update_Set_01 &= ",J204103 =  " & Decimal.Parse(J204103.Text).ToString
        Sql_Update_Set_01 &= ",J204203 =  " & Decimal.Parse(J204203.Text).ToString
        Sql_Update_Set_01 &= ",J204703 =  " & Decimal.Parse(J204703.Text).ToString
        Sql_Update_Set_01 &= ",J204803 =  " & Decimal.Parse(J204803.Text).ToString
        Sql_Update_Set_01 &= ",J204403 =  " & Decimal.Parse(J204403.Text).ToString
        Sql_Update_Set_01 &= ",J204503 =  " & Decimal.Parse(J204503.Text).ToString
        Sql_Update_Set_01 &= ",J200105 = '" & cm.SanitizeSQL(J200105.Text) & "'"   'え
        Sql_Update_Set_01 &= ",J204004 = '" & cm.SanitizeSQL(J204004.Text) & "'"
        Sql_Update_Set_01 &= ",J204104 =  " & Decimal.Parse(J204104.Text).ToString
        Sql_Update_Set_01 &= ",J204204 =  " & Decimal.Parse(J204204.Text).ToString
        Sql_Update_Set_01 &= ",J204704 =  " & Decimal.Parse(J204704.Text).ToString
        Sql_Update_Set_01 &= ",J204804 =  " & Decimal.Parse(J204804.Text).ToString
        Sql_Update_Set_01 &= ",J204404 =  " & Decimal.Parse(J204404.Text).ToString
        Sql_Update_Set_01 &= ",J204504 =  " & Decimal.Parse(J204504.Text).ToString
        Sql_Update_Set_01 &= ",J200106 = '" & cm.SanitizeSQL(J200106.Text) & "'"   'お
        Sql_Update_Set_01 &= ",J204005 = '" & cm.SanitizeSQL(J204005.Text) & "'"
        Sql_Update_Set_01 &= ",J204105 =  " & Decimal.Parse(J204105.Text).ToString
        Sql_Update_Set_01 &= ",J204205 =  " & Decimal.Parse(J204205.Text).ToString
        Sql_Update_Set_01 &= ",J204705 =  " & Decimal.Parse(J204705.Text).ToString
        Sql_Update_Set_01 &= ",J204805 =  " & Decimal.Parse(J204805.Text).ToString
        Sql_Update_Set_01 &= ",J204405 =  " & Decimal.Parse(J204405.Text).ToString
        Sql_Update_Set_01 &= ",J204505 =  " & Decimal.Parse(J204505.Text).ToString
        Sql_Update_Set_01 &= ",J200107 = '" & cm.SanitizeSQL(J200107.Text) & "'"   'か
        Sql_Update_Set_01 &= ",J204006 = '" & cm.SanitizeSQL(J204006.Text) & "'"
        Sql_Update_Set_01 &= ",J204106 =  " & Decimal.Parse(J204106.Text).ToString
        Sql_Update_Set_01 &= ",J204206 =  " & Decimal.Parse(J204206.Text).ToString
        Sql_Update_Set_01 &= ",J204706 =  " & Decimal.Parse(J204706.Text).ToString
        Sql_Update_Set_01 &= ",J204806 =  " & Decimal.Parse(J204806.Text).ToString
        Sql_Update_Set_01 &= ",J204406 =  " & Decimal.Parse(J204406.Text).ToString
        Sql_Update_Set_01 &= ",J204506 =  " & Decimal.Parse(J204506.Text).ToString
        Sql_Update_Set_01 &= ",J200108 = '" & cm.SanitizeSQL(J200108.Text) & "'"   'き
        Sql_Update_Set_01 &= ",J204007 = '" & cm.SanitizeSQL(J204007.Text) & "'"
        Sql_Update_Set_01 &= ",J204107 =  " & Decimal.Parse(J204107.Text).ToString
        Sql_Update_Set_01 &= ",J204207 =  " & Decimal.Parse(J204207.Text).ToString
        Sql_Update_Set_01 &= ",J204707 =  " & Decimal.Parse(J204707.Text).ToString
        Sql_Update_Set_01 &= ",J204807 =  " & Decimal.Parse(J204807.Text).ToString
        Sql_Update_Set_01 &= ",J204407 =  " & Decimal.Parse(J204407.Text).ToString
        Sql_Update_Set_01 &= ",J204507 =  " & Decimal.Parse(J204507.Text).ToString
        Sql_Update_Set_01 &= ",J200109 = '" & cm.SanitizeSQL(J200109.Text) & "'"   'ㇰ
        Sql_Update_Set_01 &= ",J204008 = '" & cm.SanitizeSQL(J204008.Text) & "'"
        Sql_Update_Set_01 &= ",J204108 =  " & Decimal.Parse(J204108.Text).ToString
        Sql_Update_Set_01 &= ",J204208 =  " & Decimal.Parse(J204208.Text).ToString
        Sql_Update_Set_01 &= ",J204708 =  " & Decimal.Parse(J204708.Text).ToString
        Sql_Update_Set_01 &= ",J204808 =  " & Decimal.Parse(J204808.Text).ToString
        Sql_Update_Set_01 &= ",J204408 =  " & Decimal.Parse(J204408.Text).ToString
        Sql_Update_Set_01 &= ",J204508 =  " & Decimal.Parse(J204508.Text).ToString
        ' J200110 here precedes group 09, in keeping with the offset-by-one placement. Check the
        ' suffix pairs when editing any line in this stretch.
        Sql_Update_Set_01 &= ",J200110 = '" & cm.SanitizeSQL(J200110.Text) & "'"   'く
        Sql_Update_Set_01 &= ",J204009 = '" & cm.SanitizeSQL(J204009.Text) & "'"
        Sql_Update_Set_01 &= ",J204109 =  " & Decimal.Parse(J204109.Text).ToString
        Sql_Update_Set_01 &= ",J204209 =  " & Decimal.Parse(J204209.Text).ToString
        Sql_Update_Set_01 &= ",J204709 =  " & Decimal.Parse(J204709.Text).ToString
        Sql_Update_Set_01 &= ",J204809 =  " & Decimal.Parse(J204809.Text).ToString
        Sql_Update_Set_01 &= ",J204409 =  " & Decimal.Parse(J204409.Text).ToString
        Sql_Update_Set_01 &= ",J204509 =  " & Decimal.Parse(J204509.Text).ToString
        Sql_Update_Set_01 &= ",J200111 = '" & cm.SanitizeSQL(J200111.Text) & "'"   'け
        Sql_Update_Set_01 &= ",J204010 = '" & cm.SanitizeSQL(J204010.Text) & "'"
        Sql_Update_Set_01 &= ",J204110 =  " & Decimal.Parse(J204110.Text).ToString
        Sql_Update_Set_01 &= ",J204210 =  " & Decimal.Parse(J204210.Text).ToString
        Sql_Update_Set_01 &= ",J204710 =  " & Decimal.Parse(J204710.Text).ToString
        Sql_Update_Set_01 &= ",J204810 =  " & Decimal.Parse(J204810.Text).ToString
        Sql_Update_Set_01 &= ",J204410 =  " & Decimal.Parse(J204410.Text).ToString
        Sql_Update_Set_01 &= ",J204510 =  " & Decimal.Parse(J204510.Text).ToString
        Sql_Update_Set_01 &= ",J200112 = '" & cm.SanitizeSQL(J200112.Text) & "'"   'こ
        Sql_Update_Set_01 &= ",J204011 = '" & cm.SanitizeSQL(J204011.Text) & "'"
        Sql_Update_Set_01 &= ",J204111 =  " & Decimal.Parse(J204111.Text).ToString
        Sql_Update_Set_01 &= ",J204211 =  " & Decimal.Parse(J204211.Text).ToString
        Sql_Update_Set_01 &= ",J204711 =  " & Decimal.Parse(J204711.Text).ToString
        Sql_Update_Set_01 &= ",J204811 =  " & Decimal.Parse(J204811.Text).ToString
        Sql_Update_Set_01 &= ",J204411 =  " & Decimal.Parse(J204411.Text).ToString
        Sql_Update_Set_01 &= ",J204511 =  " & Decimal.Parse(J204511.Text).ToString
        Sql_Update_Set_01 &= ",J200113 = '" & cm.SanitizeSQL(J200113.Text) & "'"   'さ
        Sql_Update_Set_01 &= ",J204012 = '" & cm.SanitizeSQL(J204012.Text) & "'"
        Sql_Update_Set_01 &= ",J204112 =  " & Decimal.Parse(J204112.Text).ToString
        Sql_Update_Set_01 &= ",J204212 =  " & Decimal.Parse(J204212.Text).ToString
        Sql_Update_Set_01 &= ",J204712 =  " & Decimal.Parse(J204712.Text).ToString
        Sql_Update_Set_01 &= ",J204812 =  " & Decimal.Parse(J204812.Text).ToString
        Sql_Update_Set_01 &= ",J204412 =  " & Decimal.Parse(J204412.Text).ToString
        Sql_Update_Set_01 &= ",J204512 =  " & Decimal.Parse(J204512.Text).ToString
        Sql_Update_Set_01 &= ",J200114 = '" & cm.SanitizeSQL(J200114.Text) & "'"   'し
        Sql_Update_Set_01 &= ",J204013 = '" & cm.SanitizeSQL(J204013.Text) & "'"
        Sql_Update_Set_01 &= ",J204113 =  " & Decimal.Parse(J204113.Text).ToString
        Sql_Update_Set_01 &= ",J204213 =  " & Decimal.Parse(J204213.Text).ToString
        Sql_Update_Set_01 &= ",J204713 =  " & Decimal.Parse(J204713.Text).ToString
        Sql_Update_Set_01 &= ",J204813 =  " & Decimal.Parse(J204813.Text).ToString
        Sql_Update_Set_01 &= ",J204413 =  " & Decimal.Parse(J204413.Text).ToString
        Sql_Update_Set_01 &= ",J204513 =  " & Decimal.Parse(J204513.Text).ToString
        Sql_Update_Set_01 &= ",J200115 = '" & cm.SanitizeSQL(J200115.Text) & "'"   'す
        Sql_Update_Set_01 &= ",J204014 = '" & cm.SanitizeSQL(J204014.Text) & "'"
        Sql_Update_Set_01 &= ",J204114 =  " & Decimal.Parse(J204114.Text).ToString
        Sql_Update_Set_01 &= ",J204214 =  " & Decimal.Parse(J204214.Text).ToString
        Sql_Update_Set_01 &= ",J204714 =  " & Decimal.Parse(J204714.Text).ToString
        Sql_Update_Set_01 &= ",J204814 =  " & Decimal.Parse(J204814.Text).ToString
        Sql_Update_Set_01 &= ",J204414 =  " & Decimal.Parse(J204414.Text).ToString
        Sql_Update_Set_01 &= ",J204514 =  " & Decimal.Parse(J204514.Text).ToString
        ' Group 15 is the only J2040 group with no J2001 column in front of it, because that
        ' series ended at J200115 before group 14.
        Sql_Update_Set_01 &= ",J204015 = '" & cm.SanitizeSQL(J204015.Text) & "'"
        Sql_Update_Set_01 &= ",J204115 =  " & Decimal.Parse(J204115.Text).ToString
        Sql_Update_Set_01 &= ",J204215 =  " & Decimal.Parse(J204215.Text).ToString
        Sql_Update_Set_01 &= ",J204715 =  " & Decimal.Parse(J204715.Text).ToString
        Sql_Update_Set_01 &= ",J204815 =  " & Decimal.Parse(J204815.Text).ToString
        Sql_Update_Set_01 &= ",J204415 =  " & Decimal.Parse(J204415.Text).ToString
        Sql_Update_Set_01 &= ",J204515 =  " & Decimal.Parse(J204515.Text).ToString
        ' These are the J22 numeric columns, in the same order as the J12 set: eleven values, each
        ' required to parse.
        Sql_Update_Set_01 &= ",J2201 =  " & Decimal.Parse(J2201.Text).ToString
        Sql_Update_Set_01 &= ",J2202 =  " & Decimal.Parse(J2202.Text).ToString
        Sql_Update_Set_01 &= ",J2207 =  " & Decimal.Parse(J2207.Text).ToString
        Sql_Update_Set_01 &= ",J2208 =  " & Decimal.Parse(J2208.Text).ToString
        Sql_Update_Set_01 &= ",J2205 =  " & Decimal.Parse(J2205.Text).ToString
        Sql_Update_Set_01 &= ",J2211 =  " & Decimal.Parse(J2211.Text).ToString
        Sql_Update_Set_01 &= ",J2212 =  " & Decimal.Parse(J2212.Text).ToString
        Sql_Update_Set_01 &= ",J2217 =  " & Decimal.Parse(J2217.Text).ToString
        Sql_Update_Set_01 &= ",J2218 =  " & Decimal.Parse(J2218.Text).ToString
        Sql_Update_Set_01 &= ",J2215 =  " & Decimal.Parse(J2215.Text).ToString
        Sql_Update_Set_01 &= ",J2221 =  " & Decimal.Parse(J2221.Text).ToString
        ' The SET list ends with UPDCHK, written from gupdchk(0), while the WHERE clause below
        ' requires the stored value to equal gupdchk(1). The row therefore changes only if nobody
        ' has altered UPDCHK since gupdchk(1) was read. For example, with gupdchk(1) = A and
        ' gupdchk(0) = B, a stored A becomes B. A second statement still holding A then matches
        ' zero rows and changes nothing.
        Sql_Update_Set_01 &= ",UPDCHK = '" & gupdchk(0) & "'"

        ' gﾈﾝﾄﾞ is placed inside quotes, while gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ go in through
        ' ToString without quotes, so TCD and HCD are compared as numbers. The literals 001, 299
        ' and 00 read as 1, 299 and 0. Because HCD must equal the value and also lie between 1 and
        ' 299, a value such as 350 matches no row. The leading spaces keep "where" apart from the
        ' closing quote of the UPDCHK value.
        Sql_Update_Set_01 &= "  where NENDO =  '" & gﾈﾝﾄﾞ & "'   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and   HCD =  " &
            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   HCD between 001 and 299   and   DIV = 00"

        ' The statement ends here with a semicolon. Any further WHERE condition must be added
        ' before this line, inside the same clause. If UPDCHK no longer equals gupdchk(1), the
        ' statement still runs but affects zero rows.
        Sql_Update_Set_01 &= " AND UPDCHK = '" & gupdchk(1) & "';"

    End Function
End Class
