' Handles the buttons of a page that edits the JISY05 rows keyed by NENDO, TCD and HCD, whose
' values come from gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. Sql_Update_Set_01 turns the page's text
' boxes into one UPDATE statement guarded by the shared gupdchk array. 登録ボタン_Click runs
' Data_Update, ClsKousin.J04更 and Data_Set in that order on one OdbcDbIf connection inside a
' single transaction, and rolls all three back on any exception. A successful save clears
' 戻るボタン.OnClientClick. 戻るボタン_Click reads that value to choose between calling ClsJan.JS画 and a
' cancel path that may delete the JISY05 rows. Window_Open and JMsgBox send startup script to the
' browser to open a window or show an alert.
Option Strict On

Imports TALBETRAWebDll
Imports System.Reflection
Imports System.Web

Partial Public Class J04画
    Inherits System.Web.UI.Page

#Region "[SQL]更新処理"
    ''' <summary>
    ''' Builds the SET list in twenty groups, suffixes 01 to 20, of ten columns each, J0010nn
    ''' through J0019nn. In every group the 0, 2, 3 and 5 columns are quoted text and the other six
    ''' are bare numbers. Five J02xx numbers and UPDCHK follow, so the statement has 206
    ''' assignments, and each column name is tied to the text box of the same name.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String
        ''' <summary> SQL update</summary>
        Dim Sql As String = "UPDATE JISY05 SET "
        ' A text column's value is the cm.SanitizeSQL result placed between single quotes, while
        ' the numeric columns below get no quotes at all.
        Sql = Sql & " J001001 = '" & cm.SanitizeSQL(J001001.Text) & "'"
        ' Decimal.Parse throws FormatException on empty or non-numeric text, so one blank numeric
        ' box makes the whole method throw before any SQL is returned. A value that parses is
        ' written back in its parsed form; for example, "007" becomes 7.
        Sql = Sql & ",J001101 =  " & Decimal.Parse(J001101.Text).ToString
        Sql = Sql & ",J001201 = '" & cm.SanitizeSQL(J001201.Text) & "'"
        Sql = Sql & ",J001301 = '" & cm.SanitizeSQL(J001301.Text) & "'"
        Sql = Sql & ",J001401 =  " & Decimal.Parse(J001401.Text).ToString
        Sql = Sql & ",J001501 = '" & cm.SanitizeSQL(J001501.Text) & "'"
        Sql = Sql & ",J001601 =  " & Decimal.Parse(J001601.Text).ToString
        Sql = Sql & ",J001701 =  " & Decimal.Parse(J001701.Text).ToString
        Sql = Sql & ",J001801 =  " & Decimal.Parse(J001801.Text).ToString
        Sql = Sql & ",J001901 =  " & Decimal.Parse(J001901.Text).ToString
        Sql = Sql & ",J001002 = '" & cm.SanitizeSQL(J001002.Text) & "'"
        Sql = Sql & ",J001102 =  " & Decimal.Parse(J001102.Text).ToString
        Sql = Sql & ",J001202 = '" & cm.SanitizeSQL(J001202.Text) & "'"
        Sql = Sql & ",J001302 = '" & cm.SanitizeSQL(J001302.Text) & "'"
        Sql = Sql & ",J001402 =  " & Decimal.Parse(J001402.Text).ToString
        Sql = Sql & ",J001502 = '" & cm.SanitizeSQL(J001502.Text) & "'"
        Sql = Sql & ",J001602 =  " & Decimal.Parse(J001602.Text).ToString
        Sql = Sql & ",J001702 =  " & Decimal.Parse(J001702.Text).ToString
        Sql = Sql & ",J001802 =  " & Decimal.Parse(J001802.Text).ToString
        Sql = Sql & ",J001902 =  " & Decimal.Parse(J001902.Text).ToString
        Sql = Sql & ",J001003 = '" & cm.SanitizeSQL(J001003.Text) & "'"
        Sql = Sql & ",J001103 =  " & Decimal.Parse(J001103.Text).ToString
        Sql = Sql & ",J001203 = '" & cm.SanitizeSQL(J001203.Text) & "'"
        Sql = Sql & ",J001303 = '" & cm.SanitizeSQL(J001303.Text) & "'"
        Sql = Sql & ",J001403 =  " & Decimal.Parse(J001403.Text).ToString
        Sql = Sql & ",J001503 = '" & cm.SanitizeSQL(J001503.Text) & "'"
        Sql = Sql & ",J001603 =  " & Decimal.Parse(J001603.Text).ToString
        Sql = Sql & ",J001703 =  " & Decimal.Parse(J001703.Text).ToString
        Sql = Sql & ",J001803 =  " & Decimal.Parse(J001803.Text).ToString
        Sql = Sql & ",J001903 =  " & Decimal.Parse(J001903.Text).ToString
        Sql = Sql & ",J001004 = '" & cm.SanitizeSQL(J001004.Text) & "'"
        Sql = Sql & ",J001104 =  " & Decimal.Parse(J001104.Text).ToString
        Sql = Sql & ",J001204 = '" & cm.SanitizeSQL(J001204.Text) & "'"
        Sql = Sql & ",J001304 = '" & cm.SanitizeSQL(J001304.Text) & "'"
        Sql = Sql & ",J001404 =  " & Decimal.Parse(J001404.Text).ToString
        Sql = Sql & ",J001504 = '" & cm.SanitizeSQL(J001504.Text) & "'"
        Sql = Sql & ",J001604 =  " & Decimal.Parse(J001604.Text).ToString
        Sql = Sql & ",J001704 =  " & Decimal.Parse(J001704.Text).ToString
        Sql = Sql & ",J001804 =  " & Decimal.Parse(J001804.Text).ToString
        Sql = Sql & ",J001904 =  " & Decimal.Parse(J001904.Text).ToString
        Sql = Sql & ",J001005 = '" & cm.SanitizeSQL(J001005.Text) & "'"
        Sql = Sql & ",J001105 =  " & Decimal.Parse(J001105.Text).ToString
        Sql = Sql & ",J001205 = '" & cm.SanitizeSQL(J001205.Text) & "'"
        Sql = Sql & ",J001305 = '" & cm.SanitizeSQL(J001305.Text) & "'"
        Sql = Sql & ",J001405 =  " & Decimal.Parse(J001405.Text).ToString
        Sql = Sql & ",J001505 = '" & cm.SanitizeSQL(J001505.Text) & "'"
        Sql = Sql & ",J001605 =  " & Decimal.Parse(J001605.Text).ToString
        Sql = Sql & ",J001705 =  " & Decimal.Parse(J001705.Text).ToString
        Sql = Sql & ",J001805 =  " & Decimal.Parse(J001805.Text).ToString
        Sql = Sql & ",J001905 =  " & Decimal.Parse(J001905.Text).ToString
        Sql = Sql & ",J001006 = '" & cm.SanitizeSQL(J001006.Text) & "'"
        Sql = Sql & ",J001106 =  " & Decimal.Parse(J001106.Text).ToString
        Sql = Sql & ",J001206 = '" & cm.SanitizeSQL(J001206.Text) & "'"
        Sql = Sql & ",J001306 = '" & cm.SanitizeSQL(J001306.Text) & "'"
        Sql = Sql & ",J001406 =  " & Decimal.Parse(J001406.Text).ToString
        Sql = Sql & ",J001506 = '" & cm.SanitizeSQL(J001506.Text) & "'"
        Sql = Sql & ",J001606 =  " & Decimal.Parse(J001606.Text).ToString
        Sql = Sql & ",J001706 =  " & Decimal.Parse(J001706.Text).ToString
        Sql = Sql & ",J001806 =  " & Decimal.Parse(J001806.Text).ToString
        Sql = Sql & ",J001906 =  " & Decimal.Parse(J001906.Text).ToString
        Sql = Sql & ",J001007 = '" & cm.SanitizeSQL(J001007.Text) & "'"
        Sql = Sql & ",J001107 =  " & Decimal.Parse(J001107.Text).ToString
        Sql = Sql & ",J001207 = '" & cm.SanitizeSQL(J001207.Text) & "'"
        Sql = Sql & ",J001307 = '" & cm.SanitizeSQL(J001307.Text) & "'"
        Sql = Sql & ",J001407 =  " & Decimal.Parse(J001407.Text).ToString
        Sql = Sql & ",J001507 = '" & cm.SanitizeSQL(J001507.Text) & "'"
        Sql = Sql & ",J001607 =  " & Decimal.Parse(J001607.Text).ToString
        Sql = Sql & ",J001707 =  " & Decimal.Parse(J001707.Text).ToString
        Sql = Sql & ",J001807 =  " & Decimal.Parse(J001807.Text).ToString
        Sql = Sql & ",J001907 =  " & Decimal.Parse(J001907.Text).ToString
        Sql = Sql & ",J001008 = '" & cm.SanitizeSQL(J001008.Text) & "'"
        Sql = Sql & ",J001108 =  " & Decimal.Parse(J001108.Text).ToString
        Sql = Sql & ",J001208 = '" & cm.SanitizeSQL(J001208.Text) & "'"
        Sql = Sql & ",J001308 = '" & cm.SanitizeSQL(J001308.Text) & "'"
        Sql = Sql & ",J001408 =  " & Decimal.Parse(J001408.Text).ToString
        Sql = Sql & ",J001508 = '" & cm.SanitizeSQL(J001508.Text) & "'"
        Sql = Sql & ",J001608 =  " & Decimal.Parse(J001608.Text).ToString
        Sql = Sql & ",J001708 =  " & Decimal.Parse(J001708.Text).ToString
        Sql = Sql & ",J001808 =  " & Decimal.Parse(J001808.Text).ToString
        Sql = Sql & ",J001908 =  " & Decimal.Parse(J001908.Text).ToString
        Sql = Sql & ",J001009 = '" & cm.SanitizeSQL(J001009.Text) & "'"
        Sql = Sql & ",J001109 =  " & Decimal.Parse(J001109.Text).ToString
        Sql = Sql & ",J001209 = '" & cm.SanitizeSQL(J001209.Text) & "'"
        Sql = Sql & ",J001309 = '" & cm.SanitizeSQL(J001309.Text) & "'"
        Sql = Sql & ",J001409 =  " & Decimal.Parse(J001409.Text).ToString
        Sql = Sql & ",J001509 = '" & cm.SanitizeSQL(J001509.Text) & "'"
        Sql = Sql & ",J001609 =  " & Decimal.Parse(J001609.Text).ToString
        Sql = Sql & ",J001709 =  " & Decimal.Parse(J001709.Text).ToString
        Sql = Sql & ",J001809 =  " & Decimal.Parse(J001809.Text).ToString
        Sql = Sql & ",J001909 =  " & Decimal.Parse(J001909.Text).ToString
        Sql = Sql & ",J001010 = '" & cm.SanitizeSQL(J001010.Text) & "'"
        Sql = Sql & ",J001110 =  " & Decimal.Parse(J001110.Text).ToString
        Sql = Sql & ",J001210 = '" & cm.SanitizeSQL(J001210.Text) & "'"
        Sql = Sql & ",J001310 = '" & cm.SanitizeSQL(J001310.Text) & "'"
        Sql = Sql & ",J001410 =  " & Decimal.Parse(J001410.Text).ToString
        Sql = Sql & ",J001510 = '" & cm.SanitizeSQL(J001510.Text) & "'"
        Sql = Sql & ",J001610 =  " & Decimal.Parse(J001610.Text).ToString
        Sql = Sql & ",J001710 =  " & Decimal.Parse(J001710.Text).ToString
        Sql = Sql & ",J001810 =  " & Decimal.Parse(J001810.Text).ToString
        Sql = Sql & ",J001910 =  " & Decimal.Parse(J001910.Text).ToString
        Sql = Sql & ",J001011 = '" & cm.SanitizeSQL(J001011.Text) & "'"
        Sql = Sql & ",J001111 =  " & Decimal.Parse(J001111.Text).ToString
        Sql = Sql & ",J001211 = '" & cm.SanitizeSQL(J001211.Text) & "'"
        Sql = Sql & ",J001311 = '" & cm.SanitizeSQL(J001311.Text) & "'"
        Sql = Sql & ",J001411 =  " & Decimal.Parse(J001411.Text).ToString
        Sql = Sql & ",J001511 = '" & cm.SanitizeSQL(J001511.Text) & "'"
        Sql = Sql & ",J001611 =  " & Decimal.Parse(J001611.Text).ToString
        Sql = Sql & ",J001711 =  " & Decimal.Parse(J001711.Text).ToString
        Sql = Sql & ",J001811 =  " & Decimal.Parse(J001811.Text).ToString
        Sql = Sql & ",J001911 =  " & Decimal.Parse(J001911.Text).ToString
        Sql = Sql & ",J001012 = '" & cm.SanitizeSQL(J001012.Text) & "'"
        Sql = Sql & ",J001112 =  " & Decimal.Parse(J001112.Text).ToString
        Sql = Sql & ",J001212 = '" & cm.SanitizeSQL(J001212.Text) & "'"
        Sql = Sql & ",J001312 = '" & cm.SanitizeSQL(J001312.Text) & "'"
        Sql = Sql & ",J001412 =  " & Decimal.Parse(J001412.Text).ToString
        Sql = Sql & ",J001512 = '" & cm.SanitizeSQL(J001512.Text) & "'"
        Sql = Sql & ",J001612 =  " & Decimal.Parse(J001612.Text).ToString
        Sql = Sql & ",J001712 =  " & Decimal.Parse(J001712.Text).ToString
        Sql = Sql & ",J001812 =  " & Decimal.Parse(J001812.Text).ToString
        Sql = Sql & ",J001912 =  " & Decimal.Parse(J001912.Text).ToString
        Sql = Sql & ",J001013 = '" & cm.SanitizeSQL(J001013.Text) & "'"
        Sql = Sql & ",J001113 =  " & Decimal.Parse(J001113.Text).ToString
        Sql = Sql & ",J001213 = '" & cm.SanitizeSQL(J001213.Text) & "'"
        Sql = Sql & ",J001313 = '" & cm.SanitizeSQL(J001313.Text) & "'"
        Sql = Sql & ",J001413 =  " & Decimal.Parse(J001413.Text).ToString
        Sql = Sql & ",J001513 = '" & cm.SanitizeSQL(J001513.Text) & "'"
        Sql = Sql & ",J001613 =  " & Decimal.Parse(J001613.Text).ToString
        Sql = Sql & ",J001713 =  " & Decimal.Parse(J001713.Text).ToString
        Sql = Sql & ",J001813 =  " & Decimal.Parse(J001813.Text).ToString
        Sql = Sql & ",J001913 =  " & Decimal.Parse(J001913.Text).ToString
        Sql = Sql & ",J001014 = '" & cm.SanitizeSQL(J001014.Text) & "'"
        Sql = Sql & ",J001114 =  " & Decimal.Parse(J001114.Text).ToString
        Sql = Sql & ",J001214 = '" & cm.SanitizeSQL(J001214.Text) & "'"
        Sql = Sql & ",J001314 = '" & cm.SanitizeSQL(J001314.Text) & "'"
        Sql = Sql & ",J001414 =  " & Decimal.Parse(J001414.Text).ToString
        Sql = Sql & ",J001514 = '" & cm.SanitizeSQL(J001514.Text) & "'"
        Sql = Sql & ",J001614 =  " & Decimal.Parse(J001614.Text).ToString
        Sql = Sql & ",J001714 =  " & Decimal.Parse(J001714.Text).ToString
        Sql = Sql & ",J001814 =  " & Decimal.Parse(J001814.Text).ToString
        Sql = Sql & ",J001914 =  " & Decimal.Parse(J001914.Text).ToString
        Sql = Sql & ",J001015 = '" & cm.SanitizeSQL(J001015.Text) & "'"
        Sql = Sql & ",J001115 =  " & Decimal.Parse(J001115.Text).ToString
        Sql = Sql & ",J001215 = '" & cm.SanitizeSQL(J001215.Text) & "'"
        Sql = Sql & ",J001315 = '" & cm.SanitizeSQL(J001315.Text) & "'"
        Sql = Sql & ",J001415 =  " & Decimal.Parse(J001415.Text).ToString
        Sql = Sql & ",J001515 = '" & cm.SanitizeSQL(J001515.Text) & "'"
        Sql = Sql & ",J001615 =  " & Decimal.Parse(J001615.Text).ToString
        Sql = Sql & ",J001715 =  " & Decimal.Parse(J001715.Text).ToString
        Sql = Sql & ",J001815 =  " & Decimal.Parse(J001815.Text).ToString
        Sql = Sql & ",J001915 =  " & Decimal.Parse(J001915.Text).ToString
        Sql = Sql & ",J001016 = '" & cm.SanitizeSQL(J001016.Text) & "'"
        Sql = Sql & ",J001116 =  " & Decimal.Parse(J001116.Text).ToString
        Sql = Sql & ",J001216 = '" & cm.SanitizeSQL(J001216.Text) & "'"
        Sql = Sql & ",J001316 = '" & cm.SanitizeSQL(J001316.Text) & "'"
        Sql = Sql & ",J001416 =  " & Decimal.Parse(J001416.Text).ToString
        Sql = Sql & ",J001516 = '" & cm.SanitizeSQL(J001516.Text) & "'"
        Sql = Sql & ",J001616 =  " & Decimal.Parse(J001616.Text).ToString
        Sql = Sql & ",J001716 =  " & Decimal.Parse(J001716.Text).ToString
        Sql = Sql & ",J001816 =  " & Decimal.Parse(J001816.Text).ToString
        Sql = Sql & ",J001916 =  " & Decimal.Parse(J001916.Text).ToString
        Sql = Sql & ",J001017 = '" & cm.SanitizeSQL(J001017.Text) & "'"
        Sql = Sql & ",J001117 =  " & Decimal.Parse(J001117.Text).ToString
        Sql = Sql & ",J001217 = '" & cm.SanitizeSQL(J001217.Text) & "'"
        Sql = Sql & ",J001317 = '" & cm.SanitizeSQL(J001317.Text) & "'"
        Sql = Sql & ",J001417 =  " & Decimal.Parse(J001417.Text).ToString
        Sql = Sql & ",J001517 = '" & cm.SanitizeSQL(J001517.Text) & "'"
        Sql = Sql & ",J001617 =  " & Decimal.Parse(J001617.Text).ToString
        Sql = Sql & ",J001717 =  " & Decimal.Parse(J001717.Text).ToString
        Sql = Sql & ",J001817 =  " & Decimal.Parse(J001817.Text).ToString
        Sql = Sql & ",J001917 =  " & Decimal.Parse(J001917.Text).ToString
        Sql = Sql & ",J001018 = '" & cm.SanitizeSQL(J001018.Text) & "'"
        Sql = Sql & ",J001118 =  " & Decimal.Parse(J001118.Text).ToString
        Sql = Sql & ",J001218 = '" & cm.SanitizeSQL(J001218.Text) & "'"
        Sql = Sql & ",J001318 = '" & cm.SanitizeSQL(J001318.Text) & "'"
        Sql = Sql & ",J001418 =  " & Decimal.Parse(J001418.Text).ToString
        Sql = Sql & ",J001518 = '" & cm.SanitizeSQL(J001518.Text) & "'"
        Sql = Sql & ",J001618 =  " & Decimal.Parse(J001618.Text).ToString
        Sql = Sql & ",J001718 =  " & Decimal.Parse(J001718.Text).ToString
        Sql = Sql & ",J001818 =  " & Decimal.Parse(J001818.Text).ToString
        Sql = Sql & ",J001918 =  " & Decimal.Parse(J001918.Text).ToString
        Sql = Sql & ",J001019 = '" & cm.SanitizeSQL(J001019.Text) & "'"
        Sql = Sql & ",J001119 =  " & Decimal.Parse(J001119.Text).ToString
        Sql = Sql & ",J001219 = '" & cm.SanitizeSQL(J001219.Text) & "'"
        Sql = Sql & ",J001319 = '" & cm.SanitizeSQL(J001319.Text) & "'"
        Sql = Sql & ",J001419 =  " & Decimal.Parse(J001419.Text).ToString
        Sql = Sql & ",J001519 = '" & cm.SanitizeSQL(J001519.Text) & "'"
        Sql = Sql & ",J001619 =  " & Decimal.Parse(J001619.Text).ToString
        Sql = Sql & ",J001719 =  " & Decimal.Parse(J001719.Text).ToString
        Sql = Sql & ",J001819 =  " & Decimal.Parse(J001819.Text).ToString
        Sql = Sql & ",J001919 =  " & Decimal.Parse(J001919.Text).ToString
        Sql = Sql & ",J001020 = '" & cm.SanitizeSQL(J001020.Text) & "'"
        Sql = Sql & ",J001120 =  " & Decimal.Parse(J001120.Text).ToString
        Sql = Sql & ",J001220 = '" & cm.SanitizeSQL(J001220.Text) & "'"
        Sql = Sql & ",J001320 = '" & cm.SanitizeSQL(J001320.Text) & "'"
        Sql = Sql & ",J001420 =  " & Decimal.Parse(J001420.Text).ToString
        Sql = Sql & ",J001520 = '" & cm.SanitizeSQL(J001520.Text) & "'"
        Sql = Sql & ",J001620 =  " & Decimal.Parse(J001620.Text).ToString
        Sql = Sql & ",J001720 =  " & Decimal.Parse(J001720.Text).ToString
        Sql = Sql & ",J001820 =  " & Decimal.Parse(J001820.Text).ToString
        Sql = Sql & ",J001920 =  " & Decimal.Parse(J001920.Text).ToString
        ' These five numeric columns stand outside the twenty groups, and their numbers are not
        ' contiguous (there is no J0212 to J0216 or J0218), so any new column here must be named
        ' by hand.
        Sql = Sql & ",J0210 =  " & Decimal.Parse(J0210.Text).ToString
        Sql = Sql & ",J0211 =  " & Decimal.Parse(J0211.Text).ToString
        Sql = Sql & ",J0217 =  " & Decimal.Parse(J0217.Text).ToString
        Sql = Sql & ",J0219 =  " & Decimal.Parse(J0219.Text).ToString
        Sql = Sql & ",J0220 =  " & Decimal.Parse(J0220.Text).ToString
        Sql = Sql & ",UPDCHK = '" & gupdchk(0) & "'"
        ' NENDO is compared as quoted text, while TCD and HCD are compared as bare numbers. The
        ' extra HCD between 300 and 887 condition means that a row with HCD 250, for example, is
        ' never updated even when the other keys match. The same bounds, 300 and 887, are passed
        ' to ClsJan.JS画 in 戻るボタン_Click.
        Sql = Sql & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'  and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and  HCD between 300 and 887"
        ' Together with UPDCHK = gupdchk(0) above, this makes the update conditional: the row
        ' changes only if its stored UPDCHK still equals gupdchk(1). Otherwise no row matches, and
        ' nothing is written.
        Sql = Sql & " AND UPDCHK = '" & gupdchk(1) & "';"
        Return Sql
    End Function
#End Region

    ''' <summary>
    ''' Only runs Data_Check. Unlike 登録ボタン_Click, it opens no connection and sends no SQL.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ﾁｪｯｸボタン.Click
        Data_Check()
    End Sub

    ''' <summary>
    ''' Saves the page. Gamen_Check must return True first. After that, Data_Update,
    ''' ClsKousin.J04更(0) and Data_Set run between BeginTransaction and CommitTransaction on the
    ''' same connection G, so they either commit together or are rolled back together.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        Dim G As New OdbcDbIf
        ' Dim with an upper bound of 2 gives three elements, indices 0 to 2, one for each gupdchk
        ' slot copied below.
        Dim SaveUpdChk(2) As String    'UPDCHK退避用
        ' Reflection yields this method's own name, 登録ボタン_Click, which becomes the alert title and
        ' the method field of the error log.
        Dim strF As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        '全件チェック
        If Gamen_Check() = False Then Exit Sub

        ' The copy is taken before the Try, so whatever the calls below do to gupdchk, the catch
        ' block can restore slots 1 and 2 to their values from before the save.
        SaveUpdChk(0) = gupdchk(0)   'UPDCHK退避
        SaveUpdChk(1) = gupdchk(1)   'UPDCHK退避
        SaveUpdChk(2) = gupdchk(2)   'UPDCHK退避
        Try
            ' Connect sits inside the Try, so a failed connect also goes to the catch block, which
            ' calls RollbackTransaction, and to Finally, which calls Disconnect.
            G.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
            G.BeginTransaction()

            Data_Update(G)

            ' ClsKousin is constructed with the same G that holds the open transaction. The three
            ' key values are assigned to it before J04更(0) runs.
            Dim kousin As New ClsKousin(G)
            kousin.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            kousin.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            kousin.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            kousin.J04更(0)

            Data_Set(G)
            ' The commit is reached only after all three steps return. After it,
            ' 戻るボタン.OnClientClick is cleared, and 戻るボタン_Click later treats that empty value as a
            ' finished save.
            G.CommitTransaction()
            戻るボタン.OnClientClick = ""
            ' The alert is shown only on success, and focus then moves to the return button.
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()
        Catch ex As Exception
            ' On failure, gupdchk(0) is set to String.Empty, slots 1 and 2 get back the values
            ' saved before the Try, and the array is stored again under Session("UpdChk").
            gupdchk(0) = String.Empty
            gupdchk(1) = SaveUpdChk(1)   'UPDCHK退避
            gupdchk(2) = SaveUpdChk(2)   'UPDCHK退避
            Session("UpdChk") = gupdchk
            G.RollbackTransaction()
            ' The log entry passes the client address, the browser name joined to its version,
            ' guserid, the page name "J04画", strF, and the exception's Source and Message to
            ' cm.LogWrite, in cm.ErrorLogMessageFormat argument order.
            Dim host As String = HttpContext.Current.Request.UserHostAddress
            Dim Browser As String = Request.Browser.Browser + Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, host, Browser, guserid, "J04画", strF, ex.Source, ex.Message))
            ' JMsgBox strips quotes and line breaks from the exception message before the alert is
            ' shown.
            JMsgBox(strF, ex.Message)
        Finally
            ' Disconnect runs on success and on failure alike, so the connection is closed after
            ' either the commit or the rollback.
            G.Disconnect()
        End Try
    End Sub

    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click

        ' The file name takes the four-digit year of gﾈﾝﾄﾞ through the "yyyy" format, so each year
        ' needs its own J040000_ file under PDF/. The window is opened with the name 計算式表示.
        Window_Open("PDF/J040000_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

    End Sub

    ''' <summary>
    ''' Leaves the page for gmenu, or for JMENU1.aspx when gmenu is empty. Before leaving, it takes
    ''' one of two paths, chosen by whether 戻るボタン.OnClientClick is empty.
    ''' </summary>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click

        Dim jan As ClsJan
        Dim G As OdbcDbIf
        Dim sql As String

        ' When pm.gLock is 1, the redirect happens at once. Response.Redirect(url) ends the
        ' request, so neither JS画, the delete nor any Log_Put call runs.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' 登録ボタン_Click leaves OnClientClick empty only after a successful commit. Any other value
        ' sends control to the cancel path.
        If 戻るボタン.OnClientClick = "" Then
            jan = New ClsJan
            ' JS画 receives the three key values, then 0 and 0, then the same HCD bounds, 300 and
            ' 887, that the UPDATE's WHERE clause uses.
            jan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "入力処理　様式４", "")
        Else
            G = New OdbcDbIf
            ' This DELETE has neither the HCD range nor an UPDCHK condition, so it removes every
            ' JISY05 row matching the three key values.
            sql = "Delete From JISY05 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            '実績有無表で未提出の場合、初回データを削除する
            If cm.Refer2("実績有無表", "FLG02", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                ' The delete runs only when cm.Refer2 returns 0, on its own connection and without
                ' a transaction. Because Connect sits outside the Try, Disconnect and Dispose are
                ' reached only once Connect has succeeded.
                G.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD", -1)
                Try
                    G.ExecuteSql5(sql, -1)
                Finally
                    ' Disconnect and Dispose run even when ExecuteSql5 throws. The exception still
                    ' leaves the method, so no cancel log line or redirect follows.
                    G.Disconnect()
                    G.Dispose()
                End Try
            End If
            ' The cancel log line is written whether or not the delete ran.
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "入力処理　様式４（キャンセル）", "")
        End If

        ' Both the save path and the cancel path end here. With pm.gLock = 1, the earlier redirect
        ' has already ended the request.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

    ''' <summary>
    ''' pName and pTitle are placed unchanged inside single-quoted JavaScript strings, so neither
    ''' may contain a single quote. The window opens at the top-left corner, 900 by 750 pixels, with
    ''' scrollbars and resizing allowed.
    ''' </summary>
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        Dim oRandom As New Random     ' ブラウザのキャッシュを避けるためランダムな数のキーをつくる
        ' Random.Next(99999) returns a value from 0 to 99998, and the "00000" format pads it; for
        ' example, 42 gives the key "Key00042". Distinct keys let several windows be registered in
        ' one request, since a script registered again under the same type and key is ignored.
        Dim skey As String = oRandom.Next(99999).ToString("00000")
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" + skey, "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)   'ブラウザにメッセージを渡す
        ' CR, LF, single quotes and double quotes are removed from pMsg2, so "can't" becomes
        ' "cant" and the text stays inside the single-quoted alert string on one line. pMsg1 is
        ' inserted as is.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The "\n" inside the literal is the JavaScript newline between the two parts. Because the
        ' key "Mess1" is fixed, only the first JMsgBox call in a request produces an alert; later
        ' calls with the same type and key are ignored.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

End Class
