' Sets up a menu page for aggregation and printing. One routine sets or clears the browser
' confirmation prompts on the page's buttons, depending on which processing radio button is
' checked. Another copies the chosen mode and the SEL_nnn checkbox states into Mn and stores it,
' with pm, in session. A third fills the g有無f flag array by asking cm.Exist whether rows exist for
' the current year gﾈﾝﾄﾞ and prefecture number in each source table. The prompt texts depend on
' gJizen and SelStatus, and the flags and checkboxes share the index range up to 選択数.
Option Explicit On
Imports System.Web.UI.WebControls

Partial Public Class JMENU3
Inherits System.Web.UI.Page

    'ラジオボタンの制御
    Private Sub Prs_ClientCtrl()
        年B県.OnClientClick = ""                '年報            
        年B市.OnClientClick = ""                '年報            
        年B組.OnClientClick = ""                '年報            
        年C1県.OnClientClick = ""               '年報            
        年C1市.OnClientClick = ""               '年報            
        年C1組.OnClientClick = ""               '年報            
        年C2県.OnClientClick = ""               '年報            
        年C2市.OnClientClick = ""               '年報            
        年C2組.OnClientClick = ""               '年報            
        年C3県.OnClientClick = ""               '年報            
        年C3市.OnClientClick = ""               '年報            
        年C3組.OnClientClick = ""               '年報            
        年CB県.OnClientClick = ""               '年報            
        年CB市.OnClientClick = ""               '年報            
        年CB組.OnClientClick = ""               '年報             
        '別紙
        別0401.OnClientClick = ""
        別0402.OnClientClick = ""
        別0403.OnClientClick = ""
        別0404.OnClientClick = ""
        別0405.OnClientClick = ""
        別0406.OnClientClick = ""
        別0407.OnClientClick = ""
        別0408.OnClientClick = ""
        別0409.OnClientClick = ""
        別0412.OnClientClick = ""
        別0413.OnClientClick = ""
        別0414.OnClientClick = ""
        別0415.OnClientClick = ""
        別0417.OnClientClick = ""
        別0418.OnClientClick = ""
        別0419.OnClientClick = ""
        別0420.OnClientClick = ""
        別0501.OnClientClick = ""
        別05021.OnClientClick = ""
        別05022.OnClientClick = ""
        別05023.OnClientClick = ""
        別05024.OnClientClick = ""
        別05025.OnClientClick = ""
        別05026.OnClientClick = ""
        別0503.OnClientClick = ""
        別0504.OnClientClick = ""
        別0505.OnClientClick = ""
        別0506.OnClientClick = ""
        別0507.OnClientClick = ""
        別0508.OnClientClick = ""
        別0509.OnClientClick = ""
        別0510.OnClientClick = ""
        別0511.OnClientClick = ""
        別0512.OnClientClick = ""
        別0513.OnClientClick = ""
        別0601市.OnClientClick = ""
        別0601組.OnClientClick = ""
        別0602市.OnClientClick = ""
        別0602組.OnClientClick = ""
        別0801.OnClientClick = ""
        別0802.OnClientClick = ""
        年G.OnClientClick = ""                  '年報            
        '交付要綱様式0
        様05.OnClientClick = ""        '交付要綱様式0          
        様05H.OnClientClick = ""       '交付要綱様式05H        
        様07011.OnClientClick = ""     '交付要綱様式07_1_1     
        様07013.OnClientClick = ""     '交付要綱様式07_1_3     
        様07015.OnClientClick = ""     '交付要綱様式07_1_5     
        様07016.OnClientClick = ""     '交付要綱様式07_1_6     
        様07021.OnClientClick = ""     '交付要綱様式07_2_1     
        様07022.OnClientClick = ""     '交付要綱様式07_2_2     
        様07023.OnClientClick = ""     '交付要綱様式07_2_3     
        様07024.OnClientClick = ""     '交付要綱様式07_2_4     
        様07025.OnClientClick = ""     '交付要綱様式07_2_5     
        様07026.OnClientClick = ""     '交付要綱様式07_2_6     
        様07031.OnClientClick = ""     '交付要綱様式07_3_1     
        様07032.OnClientClick = ""     '交付要綱様式07_3_2     
        様07033.OnClientClick = ""     '交付要綱様式07_3_3     
        様07034.OnClientClick = ""     '交付要綱様式07_3_4     
        様07035.OnClientClick = ""     '交付要綱様式07_3_5     
        様07036.OnClientClick = ""     '交付要綱様式07_3_6     
        様07041.OnClientClick = ""     '交付要綱様式07_4_1     
        様07043.OnClientClick = ""     '交付要綱様式07_4_3     
        様07045.OnClientClick = ""     '交付要綱様式07_4_5     
        様07046.OnClientClick = ""     '交付要綱様式07_4_6     
        様06B.OnClientClick = ""     '交付要綱様式06B     
        '交付要綱様式09
        様0901.OnClientClick = ""      '交付要綱様式0901       
        様0902.OnClientClick = ""      '交付要綱様式0902       
        様0903.OnClientClick = ""      '交付要綱様式0903       
        様0904.OnClientClick = ""      '交付要綱様式0904       
        様0905.OnClientClick = ""      '交付要綱様式0905       
        様0906.OnClientClick = ""      '交付要綱様式0906       
        様10.OnClientClick = ""      '交付要綱様式10       
        様01.OnClientClick = ""      '交付要綱様式01       
        交0401.OnClientClick = ""      '交付要綱氏名
        交0401B.OnClientClick = ""      '交付要綱氏名
        '一括
        一括処理.OnClientClick = ""

        ' Every button's prompt was emptied above, so only the prompts set for the checked mode
        ' remain, and a button left with an empty OnClientClick posts back without asking. With
        ' "return confirm(...)", choosing Cancel in the browser returns false and stops the
        ' postback.
        If 処理1.Checked Then
            一括処理.OnClientClick = "return confirm('様式第１のチェック処理を行いますか？');"
        End If
        ' In mode 2 only the first button of each group gets a prompt, such as the 県 button of
        ' each 年報 table, 別0401 and 別0501. The other buttons in the same group stay prompt-free and
        ' post back directly.
        If 処理2.Checked Then
            '年報
            年B県.OnClientClick = "return confirm('実績年報Ｂ表【県計・市町村計・組合計】の集計処理を行いますか？');"
            年C1県.OnClientClick = "return confirm('実績年報Ｃ表（１）【県計・市町村計・組合計】の集計処理を行いますか？');"
            年C2県.OnClientClick = "return confirm('実績年報Ｃ表（２）【県計・市町村計・組合計】の集計処理を行いますか？');"
            年C3県.OnClientClick = "return confirm('実績年報Ｃ表（３）【県計・市町村計・組合計】の集計処理を行いますか？');"
            年CB県.OnClientClick = "return confirm('実績年報Ｃ表別表【県計・市町村計・組合計】の集計処理を行いますか？');"
            別0401.OnClientClick = "return confirm('別紙４（その１～２０）の集計処理を行いますか？');"
            別0501.OnClientClick = "return confirm('別紙５（その１）の集計処理を行いますか？');"
            別05021.OnClientClick = "return confirm('別紙５（その２）関連の集計処理を行いますか？');"
            別0503.OnClientClick = "return confirm('別紙５（その３～１２）の集計処理を行いますか？');"
            別0513.OnClientClick = "return confirm('別紙５（その１３）の集計処理を行いますか？');"
            別0601市.OnClientClick = "return confirm('別紙６（その１）【市町村計・組合計】の集計処理を行いますか？');"
            別0602市.OnClientClick = "return confirm('別紙６（その２）【市町村計・組合計】の集計処理を行いますか？');"
            別0801.OnClientClick = "return confirm('別紙８（その１・２）の集計処理を行いますか？');"

            年G.OnClientClick = "return confirm('市町村計　年報Ｇ表～交付要綱の集計処理を行いますか？');"
            ' gJizen = 2 picks the 本提出 wording, and any other value falls to the 事前提出 wording. The
            ' same test is repeated for both print prompts below.
            If gJizen = 2 Then
                一括処理.OnClientClick = "return confirm('本提出の一括集計処理を行いますか？');"
            Else
                一括処理.OnClientClick = "return confirm('事前提出の一括集計処理を行いますか？');"
            End If
        End If
        ' Mode 4 is assigned last, so its 一括処理 prompt replaces any prompt that modes 1 or 2 set
        ' earlier in this method.
        If 処理4.Checked = True Then
            ' SelStatus() chooses between the selective-print prompt and the bulk-print prompt.
            ' Each branch then words the prompt by gJizen the same way as mode 2.
            If SelStatus() = True Then
                If gJizen = 2 Then
                    一括処理.OnClientClick = "return confirm('本提出の選択印刷処理を行いますか？');"
                Else
                    一括処理.OnClientClick = "return confirm('事前提出の選択印刷処理を行いますか？');"
                End If
            Else
                If gJizen = 2 Then
                    一括処理.OnClientClick = "return confirm('本提出の一括印刷処理を行いますか？');"
                Else
                    一括処理.OnClientClick = "return confirm('事前提出の一括印刷処理を行いますか？');"
                End If
            End If
            ' Return here ends the method just as falling through would. Any step added after this
            ' If would be skipped in mode 4.
            Return
        End If
    End Sub

    '処理コントロール　呼出元に返す値を設定
    Private Sub Prs_処理Ctrl()
        Dim i As Integer
        ' 再設F is 1 for modes 2 and 3 and 0 for every other case, including when no mode is
        ' checked.
        If 処理2.Checked = True Or 処理3.Checked = True Then
            Mn.再設F = 1
        Else
            Mn.再設F = 0
        End If
        ' The mode checks run from 1 to 5 with no Else, so if several were checked the highest
        ' number wins. If none is checked, 処理F keeps whatever value Mn already held.
        If 処理1.Checked = True Then
            Mn.処理F = 1
        End If
        If 処理2.Checked = True Then
            Mn.処理F = 2
        End If
        If 処理3.Checked = True Then
            Mn.処理F = 3
        End If
        If 処理4.Checked = True Then
            Mn.処理F = 4
        End If
        If 処理5.Checked = True Then
            Mn.処理F = 5
        End If
        ' 選択F grows one slot per pass with ReDim Preserve and ends with upper bound 選択数. Slot 0 is
        ' never written here, and if 選択数 is 0 or less the loop is skipped and the array is left
        ' unchanged.
        For i = 1 To 選択数
            ReDim Preserve Mn.選択F(i) '対象年定義
            ' The control ID uses a three-digit zero-padded index, so i = 7 gives "SEL_007". Each
            ' ID from SEL_001 up to 選択数 must exist as a CheckBox, since a missing ID makes
            ' FindControl return Nothing. Checked becomes 1 and unchecked becomes 0.
            Mn.選択F(i) = IIf(CType(Me.Page.FindControl("SEL_" + i.ToString("000")), CheckBox).Checked, 1, 0)
        Next
        ' Mn goes to session only after every field is filled. pm.gmenu is set before pm is
        ' stored, so whatever reads Session("Param") sees JMENU3.aspx in gmenu.
        Session("JMENU3") = Mn
        pm.gmenu = "JMENU3.aspx"
        Session("Param") = pm

    End Sub

    '年報または資料の存在有無の設定
    Private Sub Prs_有無Set()
        Dim Odb As New OdbcDbIf
        Dim i As Integer
        ' All flags from 0 to 選択数 are cleared first because the checks below only ever set flags
        ' to 1. Without this reset, a flag set on an earlier call would stay on after its rows
        ' were gone. g有無f must have an upper bound of at least 選択数.
        For i = 0 To 選択数
            g有無f(i) = 0
        Next
        ' Each check passes cm.Exist the prefecture number, a table name, the TCD column and a
        ' condition built by concatenating the quoted year gﾈﾝﾄﾞ. A true result turns on a fixed
        ' set of flags. Here and in the next four checks the condition adds HCD = 0 and three
        ' consecutive flags share one result, e.g. JBNB sets 1 to 3 and JBNC11 sets 4 to 6.
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JBNB", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And HCD = 0") Then
            g有無f(1) = 1
            g有無f(2) = 1
            g有無f(3) = 1
        End If
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JBNC11", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And HCD = 0") Then
            g有無f(4) = 1
            g有無f(5) = 1
            g有無f(6) = 1
        End If
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JBNC12", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And HCD = 0") Then
            g有無f(7) = 1
            g有無f(8) = 1
            g有無f(9) = 1
        End If
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JBNC13", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And HCD = 0") Then
            g有無f(10) = 1
            g有無f(11) = 1
            g有無f(12) = 1
        End If
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JBNC2", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And HCD = 0") Then
            g有無f(13) = 1
            g有無f(14) = 1
            g有無f(15) = 1
        End If
        ' JB04002 rows with DIV01 = 1 switch on flags 16 to 29 and also 88, 89 and the last index
        ' 選択数. Those three flags have no checks of their own, so they follow this table alone.
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JB04002", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And DIV01 = 1") Then
            g有無f(16) = 1
            g有無f(17) = 1
            g有無f(18) = 1
            g有無f(19) = 1
            g有無f(20) = 1
            g有無f(21) = 1
            g有無f(22) = 1
            g有無f(23) = 1
            g有無f(24) = 1
            g有無f(25) = 1
            g有無f(26) = 1
            g有無f(27) = 1
            g有無f(28) = 1
            g有無f(29) = 1
            g有無f(88) = 1
            g有無f(89) = 1
            g有無f(選択数) = 1
        End If
        ' This condition and several below carry only the year, with no HCD or DIV filter, so any
        ' row for that year counts.
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JB05000", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "'") Then
            g有無f(30) = 1
        End If
        ' JB05001 also filters on DIV = 1 and covers flags 31 to 36. JB05032 below covers the ten
        ' flags 37 to 46.
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JB05001", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And DIV = 1") Then
            g有無f(31) = 1
            g有無f(32) = 1
            g有無f(33) = 1
            g有無f(34) = 1
            g有無f(35) = 1
            g有無f(36) = 1
        End If
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JB05032", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "'") Then
            g有無f(37) = 1
            g有無f(38) = 1
            g有無f(39) = 1
            g有無f(40) = 1
            g有無f(41) = 1
            g有無f(42) = 1
            g有無f(43) = 1
            g有無f(44) = 1
            g有無f(45) = 1
            g有無f(46) = 1
        End If
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JB05132", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "'") Then
            g有無f(47) = 1
        End If
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JB06011", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "'") Then
            g有無f(48) = 1
            g有無f(49) = 1
        End If
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JB06012", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "'") Then
            g有無f(50) = 1
            g有無f(51) = 1
        End If
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JB08012", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "'") Then
            g有無f(52) = 1
            g有無f(53) = 1
        End If
        ' From JBNG onward each condition adds HCD = 999, and apart from the DIV splits noted
        ' below, each table drives exactly one flag.
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JBNG", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And HCD = 999") Then
            g有無f(54) = 1
        End If
        '　交付要綱
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JISY06公", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And HCD = 999 And DIV = 0") Then
            g有無f(55) = 1
        End If
        ' JISY06公 is queried twice, with DIV = 0 for flag 55 and DIV = 1 for flag 56, so the two
        ' flags can differ for the same table and year.
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JISY06公", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And HCD = 999 And DIV = 1") Then
            g有無f(56) = 1
        End If
        ' Flags 57 to 77 follow the order of these checks, not the order of the numbers in the
        ' table names. For example, JISY092公 sets 58 before JISY082公 sets 59.
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JISY081公", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And HCD = 999") Then
            g有無f(57) = 1
        End If
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JISY092公", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And HCD = 999") Then
            g有無f(58) = 1
        End If
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JISY082公", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And HCD = 999") Then
            g有無f(59) = 1
        End If
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JISY083公", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And HCD = 999") Then
            g有無f(60) = 1
        End If
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JISY0812公", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And HCD = 999") Then
            g有無f(61) = 1
        End If
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JISY0812A公", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And HCD = 999") Then
            g有無f(62) = 1
        End If
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JISY0922公", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And HCD = 999") Then
            g有無f(63) = 1
        End If
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JISY0923公", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And HCD = 999") Then
            g有無f(64) = 1
        End If
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JISY0822公", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And HCD = 999") Then
            g有無f(65) = 1
        End If
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JISY0832公", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And HCD = 999") Then
            g有無f(66) = 1
        End If
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JISY0813公", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And HCD = 999") Then
            g有無f(67) = 1
        End If
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JISY08A公", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And HCD = 999") Then
            g有無f(68) = 1
        End If
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JISY0932公", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And HCD = 999") Then
            g有無f(69) = 1
        End If
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JISY0933公", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And HCD = 999") Then
            g有無f(70) = 1
        End If
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JISY0823公", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And HCD = 999") Then
            g有無f(71) = 1
        End If
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JISY0833公", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And HCD = 999") Then
            g有無f(72) = 1
        End If
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JISY0814公", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And HCD = 999") Then
            g有無f(73) = 1
        End If
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JISY093公", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And HCD = 999") Then
            g有無f(74) = 1
        End If
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JISY0824公", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And HCD = 999") Then
            g有無f(75) = 1
        End If
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JISY0834公", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And HCD = 999") Then
            g有無f(76) = 1
        End If
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JISY07001C公", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And HCD = 999") Then
            g有無f(77) = 1
        End If
        ' JISY10公 is likewise split by DIV values 0 to 3 into flags 78 to 81, with one query per
        ' DIV value.
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JISY10公", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And HCD = 999 And DIV = 0") Then
            g有無f(78) = 1
        End If
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JISY10公", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And HCD = 999 And DIV = 1") Then
            g有無f(79) = 1
        End If
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JISY10公", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And HCD = 999 And DIV = 2") Then
            g有無f(80) = 1
        End If
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JISY10公", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And HCD = 999 And DIV = 3") Then
            g有無f(81) = 1
        End If
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JISY10A公", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And HCD = 999") Then
            g有無f(82) = 1
        End If
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JISY10B公", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And HCD = 999") Then
            g有無f(83) = 1
        End If
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JISY11公", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And HCD = 999") Then
            g有無f(84) = 1
        End If
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JISY01公", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And HCD = 999") Then
            g有無f(85) = 1
        End If
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JISK04公", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And HCD = 999") Then
            g有無f(86) = 1
        End If
        ' JISK04B公 sets flag 87, the highest index with its own check. Flags 88, 89 and 選択数 come
        ' only from the JB04002 check above.
        If cm.Exist(1, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "JISK04B公", "TCD", "NENDO ='" & gﾈﾝﾄﾞ & "' And HCD = 999") Then
            g有無f(87) = 1
        End If
    End Sub

End Class
