' Refreshes and then shows a set of yes/no result flags for the current year and the two codes
' held in gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. Prs_有無Set first calls jan.JAN更新 and stops if
' that returns False. Otherwise it reads one row of 実績有無表 into the g有無f1, g有無f2 and g有無f3 arrays.
' It then sets twenty page labels from selected entries of those arrays. The arrays are not
' locals, so the loaded values stay in them after the call for other code that reads them. When no
' row matches, the arrays stay zeroed and the labels are blanked.
Option Explicit On
Imports System.Web.UI.WebControls

Partial Public Class JMENU2_K732
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Takes no parameters and returns nothing. Its results are the three flag arrays and the Text
    ''' and ForeColor of the 有無Y0703xx labels. It must run after the three g-prefixed key values are
    ''' set, because both the update call and the query are built from them. Every failure is
    ''' reported through JMsgBox and is not rethrown, so callers cannot tell success from failure.
    ''' </summary>
    Private Sub Prs_有無Set()
        ' Starts as Nothing because it is only assigned inside the Try. If Connect throws, the
        ' reader is never created.
        Dim MyReader As System.Data.Odbc.OdbcDataReader = Nothing

        Dim strSQL As String = ""
        ' A new connection wrapper is created on each call and released in the Finally block
        ' below. No connection is shared between calls.
        Dim mcn    As New OdbcDbIf

        ' The update runs before anything is read, so the query sees its result. If it returns
        ' False, the method leaves here, before the arrays are reset and before any label is
        ' touched. In that case the page keeps whatever the previous call showed. This return also
        ' comes before the Try, so the Finally below does not dispose mcn on this path.
        If jan.JAN更新(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887) = False Then
            JMsgBox("実績有無ファイル", "更新に失敗しました。")
            Exit Sub
        End If

        ' Builds a single-row lookup keyed on year and the two codes. Select * is used because the
        ' reads below address columns by name, so column order does not matter.
        strSQL = "Select"
        strSQL += " *"
        strSQL += " From 実績有無表"

        ' The year is compared as a quoted text value, while TCD and HCD are compared as bare
        ' numbers. The values are pasted in as they are, with no parameters. For example, year 19
        ' with codes 13 and 100 gives: Select * From 実績有無表 Where NENDO ='19'   And TCD =13   And
        ' HCD =100; which works only if both codes are numeric.
        strSQL &= " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
        strSQL += "   And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        strSQL += "   And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        strSQL += ";"

        ' Clears all one hundred slots, indexes 0 to 99, so every array needs an upper bound of at
        ' least 99. Index 0 is never filled below, so it always ends as 0. If no row matches,
        ' every flag stays 0.
        Dim idx As Integer
        For idx = 0 To 99
            g有無f1(idx) = 0
            g有無f2(idx) = 0
            g有無f3(idx) = 0
        Next

        Try
            ' The same text is passed for all three connection arguments, together with -1. What
            ' these arguments mean is decided inside OdbcDbIf.
            mcn.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Returns an open data reader over the query result. Both Connect and this call sit
            ' inside the Try, so a connection or SQL error goes to the Catch below.
            MyReader = mcn.ExecuteSql2(strSQL, -1)

            ' Only the first matching row is read. Any further rows with the same keys are
            ' ignored.
            If MyReader.HasRows Then
                MyReader.Read()
                ' Columns FLG01 to FLG99 map one-to-one to indexes 1 to 99 of g有無f1; for example,
                ' FLG07 goes to g有無f1(7). Each Object value is converted to the array's element
                ' type as it is assigned. If a conversion fails, the method jumps to Catch with
                ' the arrays only partly loaded.
                g有無f1(1) = MyReader("FLG01")
                g有無f1(2) = MyReader("FLG02")
                g有無f1(3) = MyReader("FLG03")
                g有無f1(4) = MyReader("FLG04")
                g有無f1(5) = MyReader("FLG05")
                g有無f1(6) = MyReader("FLG06")
                g有無f1(7) = MyReader("FLG07")
                g有無f1(8) = MyReader("FLG08")
                g有無f1(9) = MyReader("FLG09")
                g有無f1(10) = MyReader("FLG10")
                g有無f1(11) = MyReader("FLG11")
                g有無f1(12) = MyReader("FLG12")
                g有無f1(13) = MyReader("FLG13")
                g有無f1(14) = MyReader("FLG14")
                g有無f1(15) = MyReader("FLG15")
                g有無f1(16) = MyReader("FLG16")
                g有無f1(17) = MyReader("FLG17")
                g有無f1(18) = MyReader("FLG18")
                g有無f1(19) = MyReader("FLG19")
                g有無f1(20) = MyReader("FLG20")
                g有無f1(21) = MyReader("FLG21")
                g有無f1(22) = MyReader("FLG22")
                g有無f1(23) = MyReader("FLG23")
                g有無f1(24) = MyReader("FLG24")
                g有無f1(25) = MyReader("FLG25")
                g有無f1(26) = MyReader("FLG26")
                g有無f1(27) = MyReader("FLG27")
                g有無f1(28) = MyReader("FLG28")
                g有無f1(29) = MyReader("FLG29")
                g有無f1(30) = MyReader("FLG30")
                g有無f1(31) = MyReader("FLG31")
                g有無f1(32) = MyReader("FLG32")
                g有無f1(33) = MyReader("FLG33")
                g有無f1(34) = MyReader("FLG34")
                g有無f1(35) = MyReader("FLG35")
                g有無f1(36) = MyReader("FLG36")
                g有無f1(37) = MyReader("FLG37")
                g有無f1(38) = MyReader("FLG38")
                g有無f1(39) = MyReader("FLG39")
                g有無f1(40) = MyReader("FLG40")
                g有無f1(41) = MyReader("FLG41")
                g有無f1(42) = MyReader("FLG42")
                g有無f1(43) = MyReader("FLG43")
                g有無f1(44) = MyReader("FLG44")
                g有無f1(45) = MyReader("FLG45")
                g有無f1(46) = MyReader("FLG46")
                g有無f1(47) = MyReader("FLG47")
                g有無f1(48) = MyReader("FLG48")
                g有無f1(49) = MyReader("FLG49")
                g有無f1(50) = MyReader("FLG50")
                g有無f1(51) = MyReader("FLG51")
                g有無f1(52) = MyReader("FLG52")
                g有無f1(53) = MyReader("FLG53")
                g有無f1(54) = MyReader("FLG54")
                g有無f1(55) = MyReader("FLG55")
                g有無f1(56) = MyReader("FLG56")
                g有無f1(57) = MyReader("FLG57")
                g有無f1(58) = MyReader("FLG58")
                g有無f1(59) = MyReader("FLG59")
                g有無f1(60) = MyReader("FLG60")
                g有無f1(61) = MyReader("FLG61")
                g有無f1(62) = MyReader("FLG62")
                g有無f1(63) = MyReader("FLG63")
                g有無f1(64) = MyReader("FLG64")
                g有無f1(65) = MyReader("FLG65")
                g有無f1(66) = MyReader("FLG66")
                g有無f1(67) = MyReader("FLG67")
                g有無f1(68) = MyReader("FLG68")
                g有無f1(69) = MyReader("FLG69")
                g有無f1(70) = MyReader("FLG70")
                g有無f1(71) = MyReader("FLG71")
                g有無f1(72) = MyReader("FLG72")
                g有無f1(73) = MyReader("FLG73")
                g有無f1(74) = MyReader("FLG74")
                g有無f1(75) = MyReader("FLG75")
                g有無f1(76) = MyReader("FLG76")
                g有無f1(77) = MyReader("FLG77")
                g有無f1(78) = MyReader("FLG78")
                g有無f1(79) = MyReader("FLG79")
                g有無f1(80) = MyReader("FLG80")
                g有無f1(81) = MyReader("FLG81")
                g有無f1(82) = MyReader("FLG82")
                g有無f1(83) = MyReader("FLG83")
                g有無f1(84) = MyReader("FLG84")
                g有無f1(85) = MyReader("FLG85")
                g有無f1(86) = MyReader("FLG86")
                g有無f1(87) = MyReader("FLG87")
                g有無f1(88) = MyReader("FLG88")
                g有無f1(89) = MyReader("FLG89")
                g有無f1(90) = MyReader("FLG90")
                g有無f1(91) = MyReader("FLG91")
                g有無f1(92) = MyReader("FLG92")
                g有無f1(93) = MyReader("FLG93")
                g有無f1(94) = MyReader("FLG94")
                g有無f1(95) = MyReader("FLG95")
                g有無f1(96) = MyReader("FLG96")
                g有無f1(97) = MyReader("FLG97")
                g有無f1(98) = MyReader("FLG98")
                g有無f1(99) = MyReader("FLG99")
                ' The second group uses names made of FLG2 plus a two-digit index. For example,
                ' FLG237 goes to g有無f2(37). Indexes 1 to 99 are filled the same way as in the
                ' first group.
                g有無f2(1) = MyReader("FLG201")
                g有無f2(2) = MyReader("FLG202")
                g有無f2(3) = MyReader("FLG203")
                g有無f2(4) = MyReader("FLG204")
                g有無f2(5) = MyReader("FLG205")
                g有無f2(6) = MyReader("FLG206")
                g有無f2(7) = MyReader("FLG207")
                g有無f2(8) = MyReader("FLG208")
                g有無f2(9) = MyReader("FLG209")
                g有無f2(10) = MyReader("FLG210")
                g有無f2(11) = MyReader("FLG211")
                g有無f2(12) = MyReader("FLG212")
                g有無f2(13) = MyReader("FLG213")
                g有無f2(14) = MyReader("FLG214")
                g有無f2(15) = MyReader("FLG215")
                g有無f2(16) = MyReader("FLG216")
                g有無f2(17) = MyReader("FLG217")
                g有無f2(18) = MyReader("FLG218")
                g有無f2(19) = MyReader("FLG219")
                g有無f2(20) = MyReader("FLG220")
                g有無f2(21) = MyReader("FLG221")
                g有無f2(22) = MyReader("FLG222")
                g有無f2(23) = MyReader("FLG223")
                g有無f2(24) = MyReader("FLG224")
                g有無f2(25) = MyReader("FLG225")
                g有無f2(26) = MyReader("FLG226")
                g有無f2(27) = MyReader("FLG227")
                g有無f2(28) = MyReader("FLG228")
                g有無f2(29) = MyReader("FLG229")
                g有無f2(30) = MyReader("FLG230")
                g有無f2(31) = MyReader("FLG231")
                g有無f2(32) = MyReader("FLG232")
                g有無f2(33) = MyReader("FLG233")
                g有無f2(34) = MyReader("FLG234")
                g有無f2(35) = MyReader("FLG235")
                g有無f2(36) = MyReader("FLG236")
                g有無f2(37) = MyReader("FLG237")
                g有無f2(38) = MyReader("FLG238")
                g有無f2(39) = MyReader("FLG239")
                g有無f2(40) = MyReader("FLG240")
                g有無f2(41) = MyReader("FLG241")
                g有無f2(42) = MyReader("FLG242")
                g有無f2(43) = MyReader("FLG243")
                g有無f2(44) = MyReader("FLG244")
                g有無f2(45) = MyReader("FLG245")
                g有無f2(46) = MyReader("FLG246")
                g有無f2(47) = MyReader("FLG247")
                g有無f2(48) = MyReader("FLG248")
                g有無f2(49) = MyReader("FLG249")
                g有無f2(50) = MyReader("FLG250")
                g有無f2(51) = MyReader("FLG251")
                g有無f2(52) = MyReader("FLG252")
                g有無f2(53) = MyReader("FLG253")
                g有無f2(54) = MyReader("FLG254")
                g有無f2(55) = MyReader("FLG255")
                g有無f2(56) = MyReader("FLG256")
                g有無f2(57) = MyReader("FLG257")
                g有無f2(58) = MyReader("FLG258")
                g有無f2(59) = MyReader("FLG259")
                g有無f2(60) = MyReader("FLG260")
                g有無f2(61) = MyReader("FLG261")
                g有無f2(62) = MyReader("FLG262")
                g有無f2(63) = MyReader("FLG263")
                g有無f2(64) = MyReader("FLG264")
                g有無f2(65) = MyReader("FLG265")
                g有無f2(66) = MyReader("FLG266")
                g有無f2(67) = MyReader("FLG267")
                g有無f2(68) = MyReader("FLG268")
                g有無f2(69) = MyReader("FLG269")
                g有無f2(70) = MyReader("FLG270")
                g有無f2(71) = MyReader("FLG271")
                g有無f2(72) = MyReader("FLG272")
                g有無f2(73) = MyReader("FLG273")
                g有無f2(74) = MyReader("FLG274")
                g有無f2(75) = MyReader("FLG275")
                g有無f2(76) = MyReader("FLG276")
                g有無f2(77) = MyReader("FLG277")
                g有無f2(78) = MyReader("FLG278")
                g有無f2(79) = MyReader("FLG279")
                g有無f2(80) = MyReader("FLG280")
                g有無f2(81) = MyReader("FLG281")
                g有無f2(82) = MyReader("FLG282")
                g有無f2(83) = MyReader("FLG283")
                g有無f2(84) = MyReader("FLG284")
                g有無f2(85) = MyReader("FLG285")
                g有無f2(86) = MyReader("FLG286")
                g有無f2(87) = MyReader("FLG287")
                g有無f2(88) = MyReader("FLG288")
                g有無f2(89) = MyReader("FLG289")
                g有無f2(90) = MyReader("FLG290")
                g有無f2(91) = MyReader("FLG291")
                g有無f2(92) = MyReader("FLG292")
                g有無f2(93) = MyReader("FLG293")
                g有無f2(94) = MyReader("FLG294")
                g有無f2(95) = MyReader("FLG295")
                g有無f2(96) = MyReader("FLG296")
                g有無f2(97) = MyReader("FLG297")
                g有無f2(98) = MyReader("FLG298")
                g有無f2(99) = MyReader("FLG299")
                ' The third group uses names made of FLG3 plus a two-digit index. For example,
                ' FLG310 goes to g有無f3(10).
                g有無f3(1) = MyReader("FLG301")
                g有無f3(2) = MyReader("FLG302")
                g有無f3(3) = MyReader("FLG303")
                g有無f3(4) = MyReader("FLG304")
                g有無f3(5) = MyReader("FLG305")
                g有無f3(6) = MyReader("FLG306")
                g有無f3(7) = MyReader("FLG307")
                g有無f3(8) = MyReader("FLG308")
                g有無f3(9) = MyReader("FLG309")
                g有無f3(10) = MyReader("FLG310")
                g有無f3(11) = MyReader("FLG311")
                g有無f3(12) = MyReader("FLG312")
                g有無f3(13) = MyReader("FLG313")
                g有無f3(14) = MyReader("FLG314")
                g有無f3(15) = MyReader("FLG315")
                g有無f3(16) = MyReader("FLG316")
                g有無f3(17) = MyReader("FLG317")
                g有無f3(18) = MyReader("FLG318")
                g有無f3(19) = MyReader("FLG319")
                g有無f3(20) = MyReader("FLG320")
                g有無f3(21) = MyReader("FLG321")
                g有無f3(22) = MyReader("FLG322")
                g有無f3(23) = MyReader("FLG323")
                g有無f3(24) = MyReader("FLG324")
                g有無f3(25) = MyReader("FLG325")
                g有無f3(26) = MyReader("FLG326")
                g有無f3(27) = MyReader("FLG327")
                g有無f3(28) = MyReader("FLG328")
                g有無f3(29) = MyReader("FLG329")
                g有無f3(30) = MyReader("FLG330")
                g有無f3(31) = MyReader("FLG331")
                g有無f3(32) = MyReader("FLG332")
                g有無f3(33) = MyReader("FLG333")
                g有無f3(34) = MyReader("FLG334")
                g有無f3(35) = MyReader("FLG335")
                g有無f3(36) = MyReader("FLG336")
                g有無f3(37) = MyReader("FLG337")
                g有無f3(38) = MyReader("FLG338")
                g有無f3(39) = MyReader("FLG339")
                g有無f3(40) = MyReader("FLG340")
                g有無f3(41) = MyReader("FLG341")
                g有無f3(42) = MyReader("FLG342")
                g有無f3(43) = MyReader("FLG343")
                g有無f3(44) = MyReader("FLG344")
                g有無f3(45) = MyReader("FLG345")
                g有無f3(46) = MyReader("FLG346")
                g有無f3(47) = MyReader("FLG347")
                g有無f3(48) = MyReader("FLG348")
                g有無f3(49) = MyReader("FLG349")
                g有無f3(50) = MyReader("FLG350")
                g有無f3(51) = MyReader("FLG351")
                g有無f3(52) = MyReader("FLG352")
                g有無f3(53) = MyReader("FLG353")
                g有無f3(54) = MyReader("FLG354")
                g有無f3(55) = MyReader("FLG355")
                g有無f3(56) = MyReader("FLG356")
                g有無f3(57) = MyReader("FLG357")
                g有無f3(58) = MyReader("FLG358")
                g有無f3(59) = MyReader("FLG359")
                g有無f3(60) = MyReader("FLG360")
                g有無f3(61) = MyReader("FLG361")
                g有無f3(62) = MyReader("FLG362")
                g有無f3(63) = MyReader("FLG363")
                g有無f3(64) = MyReader("FLG364")
                g有無f3(65) = MyReader("FLG365")
                g有無f3(66) = MyReader("FLG366")
                g有無f3(67) = MyReader("FLG367")
                g有無f3(68) = MyReader("FLG368")
                g有無f3(69) = MyReader("FLG369")
                g有無f3(70) = MyReader("FLG370")
                g有無f3(71) = MyReader("FLG371")
                g有無f3(72) = MyReader("FLG372")
                g有無f3(73) = MyReader("FLG373")
                g有無f3(74) = MyReader("FLG374")
                g有無f3(75) = MyReader("FLG375")
                g有無f3(76) = MyReader("FLG376")
                g有無f3(77) = MyReader("FLG377")
                g有無f3(78) = MyReader("FLG378")
                g有無f3(79) = MyReader("FLG379")
                g有無f3(80) = MyReader("FLG380")
                g有無f3(81) = MyReader("FLG381")
                g有無f3(82) = MyReader("FLG382")
                g有無f3(83) = MyReader("FLG383")
                g有無f3(84) = MyReader("FLG384")
                g有無f3(85) = MyReader("FLG385")
                g有無f3(86) = MyReader("FLG386")
                g有無f3(87) = MyReader("FLG387")
                g有無f3(88) = MyReader("FLG388")
                g有無f3(89) = MyReader("FLG389")
                g有無f3(90) = MyReader("FLG390")
                g有無f3(91) = MyReader("FLG391")
                g有無f3(92) = MyReader("FLG392")
                g有無f3(93) = MyReader("FLG393")
                g有無f3(94) = MyReader("FLG394")
                g有無f3(95) = MyReader("FLG395")
                g有無f3(96) = MyReader("FLG396")
                g有無f3(97) = MyReader("FLG397")
                g有無f3(98) = MyReader("FLG398")
                g有無f3(99) = MyReader("FLG399")

                ' Only an exact value of 1 shows 有 in blue. Zero and any other value show 無 in
                ' red. Each label pair reads two adjacent indexes: the F-suffixed label takes the
                ' lower one. For example, g有無f2(37)=1 and g有無f2(38)=0 make 有無Y070321F show 有 in
                ' blue and 有無Y070321 show 無 in red.
                If g有無f2(37) = 1 Then
                    有無Y070321F.Text = "有"
                    有無Y070321F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070321F.Text = "無"
                    有無Y070321F.ForeColor = Drawing.Color.Red
                End If
                ' Second member of the 0321 pair, driven by g有無f2(38), the slot right after the F
                ' label's index.
                If g有無f2(38) = 1 Then
                    有無Y070321.Text = "有"
                    有無Y070321.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070321.Text = "無"
                    有無Y070321.ForeColor = Drawing.Color.Red
                End If
                ' The 0322 pair uses g有無f2 indexes 39 and 40, directly after the 0321 pair.
                If g有無f2(39) = 1 Then
                    有無Y070322F.Text = "有"
                    有無Y070322F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070322F.Text = "無"
                    有無Y070322F.ForeColor = Drawing.Color.Red
                End If
                ' Second member of the 0322 pair, read from g有無f2(40).
                If g有無f2(40) = 1 Then
                    有無Y070322.Text = "有"
                    有無Y070322.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070322.Text = "無"
                    有無Y070322.ForeColor = Drawing.Color.Red
                End If
                ' The label indexes are not consecutive. After 40 the next pair jumps to g有無f2 59
                ' and 60, and the slots in between are loaded but not shown here.
                If g有無f2(59) = 1 Then
                    有無Y070323F.Text = "有"
                    有無Y070323F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070323F.Text = "無"
                    有無Y070323F.ForeColor = Drawing.Color.Red
                End If
                ' Second member of the 0323 pair, read from g有無f2(60).
                If g有無f2(60) = 1 Then
                    有無Y070323.Text = "有"
                    有無Y070323.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070323.Text = "無"
                    有無Y070323.ForeColor = Drawing.Color.Red
                End If
                ' The 0324 pair reads g有無f2 indexes 75 and 76.
                If g有無f2(75) = 1 Then
                    有無Y070324F.Text = "有"
                    有無Y070324F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070324F.Text = "無"
                    有無Y070324F.ForeColor = Drawing.Color.Red
                End If
                ' Second member of the 0324 pair, read from g有無f2(76).
                If g有無f2(76) = 1 Then
                    有無Y070324.Text = "有"
                    有無Y070324.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070324.Text = "無"
                    有無Y070324.ForeColor = Drawing.Color.Red
                End If
                ' The 0325 pair reads g有無f2 indexes 88 and 89. This is the last pair taken from
                ' the second array.
                If g有無f2(88) = 1 Then
                    有無Y070325F.Text = "有"
                    有無Y070325F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070325F.Text = "無"
                    有無Y070325F.ForeColor = Drawing.Color.Red
                End If
                ' Second member of the 0325 pair, read from g有無f2(89).
                If g有無f2(89) = 1 Then
                    有無Y070325.Text = "有"
                    有無Y070325.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070325.Text = "無"
                    有無Y070325.ForeColor = Drawing.Color.Red
                End If
                ' From here on, the pairs read g有無f3 instead of g有無f2. The 0326 pair uses indexes
                ' 10 and 11.
                If g有無f3(10) = 1 Then
                    有無Y070326F.Text = "有"
                    有無Y070326F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070326F.Text = "無"
                    有無Y070326F.ForeColor = Drawing.Color.Red
                End If
                ' Second member of the 0326 pair, read from g有無f3(11).
                If g有無f3(11) = 1 Then
                    有無Y070326.Text = "有"
                    有無Y070326.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070326.Text = "無"
                    有無Y070326.ForeColor = Drawing.Color.Red
                End If
                ' The 0327, 0328 and 0329 pairs take three back-to-back index pairs from g有無f3: 42
                ' and 43, 44 and 45, and 46 and 47.
                If g有無f3(42) = 1 Then
                    有無Y070327F.Text = "有"
                    有無Y070327F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070327F.Text = "無"
                    有無Y070327F.ForeColor = Drawing.Color.Red
                End If
                ' Second member of the 0327 pair, read from g有無f3(43).
                If g有無f3(43) = 1 Then
                    有無Y070327.Text = "有"
                    有無Y070327.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070327.Text = "無"
                    有無Y070327.ForeColor = Drawing.Color.Red
                End If
                ' The 0328 pair reads g有無f3 indexes 44 and 45.
                If g有無f3(44) = 1 Then
                    有無Y070328F.Text = "有"
                    有無Y070328F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070328F.Text = "無"
                    有無Y070328F.ForeColor = Drawing.Color.Red
                End If
                ' Second member of the 0328 pair, read from g有無f3(45).
                If g有無f3(45) = 1 Then
                    有無Y070328.Text = "有"
                    有無Y070328.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070328.Text = "無"
                    有無Y070328.ForeColor = Drawing.Color.Red
                End If
                ' The 0329 pair reads g有無f3 indexes 46 and 47.
                If g有無f3(46) = 1 Then
                    有無Y070329F.Text = "有"
                    有無Y070329F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070329F.Text = "無"
                    有無Y070329F.ForeColor = Drawing.Color.Red
                End If
                ' Second member of the 0329 pair, read from g有無f3(47).
                If g有無f3(47) = 1 Then
                    有無Y070329.Text = "有"
                    有無Y070329.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070329.Text = "無"
                    有無Y070329.ForeColor = Drawing.Color.Red
                End If
                ' The last pair, with the A suffix, reads g有無f3 indexes 69 and 70.
                If g有無f3(69) = 1 Then
                    有無Y07032AF.Text = "有"
                    有無Y07032AF.ForeColor = Drawing.Color.Blue
                Else
                    有無Y07032AF.Text = "無"
                    有無Y07032AF.ForeColor = Drawing.Color.Red
                End If
                ' Second member of the A pair, read from g有無f3(70). This is the last label set
                ' when a row exists.
                If g有無f3(70) = 1 Then
                    有無Y07032A.Text = "有"
                    有無Y07032A.ForeColor = Drawing.Color.Blue
                Else
                    有無Y07032A.Text = "無"
                    有無Y07032A.ForeColor = Drawing.Color.Red
                End If
            Else
                有無Y070321F.Text = ""
                有無Y070321F.ForeColor = Drawing.Color.Red
                有無Y070321.Text = ""
                有無Y070321.ForeColor = Drawing.Color.Red
                有無Y070322F.Text = ""
                有無Y070322F.ForeColor = Drawing.Color.Red
                有無Y070322.Text = ""
                有無Y070322.ForeColor = Drawing.Color.Red
                有無Y070323F.Text = ""
                有無Y070323F.ForeColor = Drawing.Color.Red
                有無Y070323.Text = ""
                有無Y070323.ForeColor = Drawing.Color.Red
                有無Y070324F.Text = ""
                有無Y070324F.ForeColor = Drawing.Color.Red
                有無Y070324.Text = ""
                有無Y070324.ForeColor = Drawing.Color.Red
                有無Y070325F.Text = ""
                有無Y070325F.ForeColor = Drawing.Color.Red
                有無Y070325.Text = ""
                有無Y070325.ForeColor = Drawing.Color.Red
                有無Y070326F.Text = ""
                有無Y070326F.ForeColor = Drawing.Color.Red
                有無Y070326.Text = ""
                有無Y070326.ForeColor = Drawing.Color.Red
                有無Y070327F.Text = ""
                有無Y070327F.ForeColor = Drawing.Color.Red
                有無Y070327.Text = ""
                有無Y070327.ForeColor = Drawing.Color.Red
                有無Y070328F.Text = ""
                有無Y070328F.ForeColor = Drawing.Color.Red
                有無Y070328.Text = ""
                有無Y070328.ForeColor = Drawing.Color.Red
                有無Y070329F.Text = ""
                有無Y070329F.ForeColor = Drawing.Color.Red
                有無Y070329.Text = ""
                有無Y070329.ForeColor = Drawing.Color.Red
                有無Y07032AF.Text = ""
                有無Y07032AF.ForeColor = Drawing.Color.Red
                有無Y07032A.Text = ""
                有無Y07032A.ForeColor = Drawing.Color.Red
            End If

            ' Reached only when everything above succeeded, with or without a row. If an exception
            ' is raised, this Disconnect and the reader Dispose are skipped, and only the Finally
            ' block runs.
            mcn.Disconnect()
            MyReader.Dispose()

        Catch ex As Exception
            ' Shows the exception text under the 有無Set title instead of rethrowing it. The arrays
            ' and labels are left in whatever state they had reached when the exception was
            ' raised.
            JMsgBox("有無Set", ex.Message)
            Exit Sub
        Finally
            ' Runs on every path that entered the Try, including the Exit Sub in the Catch, so the
            ' wrapper is always disposed once the Try has begun.
            mcn.Dispose()
        End Try
    End Sub
End Class
