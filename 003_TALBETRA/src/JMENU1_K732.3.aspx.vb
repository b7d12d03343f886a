' Reads one row of the 実績有無表 table for the keys held in gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and
' turns selected flags from it into 有/無 labels on the page. Prs_有無Set first calls jan.JAN更新 with
' those same keys and stops with a message if that call returns False. Only then does it clear
' three flag arrays, query the table over ODBC and copy columns FLG01–FLG99, FLG201–FLG299 and
' FLG301–FLG399 into slots 1–99 of g有無f1, g有無f2 and g有無f3. Twenty labels are then set from ten
' pairs of those slots, or blanked when no row matches. The arrays are not local to the method, so
' the values it leaves in them are still there after it returns.
Imports AjaxControlToolkit
Imports System.Data.SqlTypes
Imports System.Web.UI.WebControls
Imports System.Data.Odbc
Imports System.Drawing

Partial Public Class JMENU1_K732
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Takes no arguments and returns nothing. The three key values must already be set before the
    ''' call, because they feed both the update call and the WHERE clause. Problems are reported
    ''' only through JMsgBox, so a caller cannot tell from the method itself whether the labels were
    ''' refreshed.
    ''' </summary>
    Private Sub Prs_有無Set()

        ' Starts as Nothing and is assigned only inside the Try block, after a successful
        ' connection.
        Dim Jan_Rec As Odbc.OdbcDataReader = Nothing
        ' Built up piece by piece below and sent to the database as one statement.
        Dim strSQL As String = ""
        ' Created before the Try so that the Finally block can dispose it even when Connect itself
        ' throws.
        Dim DBN As New OdbcDbIf

        '******************************************************
        '
        '1)実績有無表のレコードを得る
        '
        '******************************************************
        'JAN更新
        If jan.JAN更新(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887) = False Then
            ' If the update call returns False, a message is shown under the title 実績有無ファイル.
            JMsgBox("実績有無ファイル", "更新に失敗しました。")
            ' Leaves before the arrays are cleared and before any label is touched, so both keep
            ' whatever values they held from an earlier call. This exit is also outside the Try,
            ' so the Finally block does not run, but DBN has not connected yet at this point.
            Exit Sub
        End If

        'Select文の発行　
        strSQL = "Select"
        ' Selects every column. The reads below fetch 297 FLG columns by name, so each of them
        ' must exist in the result; the reader's name indexer throws for an unknown column, and
        ' the Catch block below reports it.
        strSQL += " *"
        strSQL += " From 実績有無表"
        ' NENDO is compared as a quoted string, while TCD and HCD are inserted without quotes and
        ' so are compared as numbers. For example, TCD 13 and HCD 5 produce "And TCD =13 And HCD
        ' =5". All three values are concatenated straight into the statement text.
        strSQL += " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
        strSQL += "   And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        strSQL += "   And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

        ' Ends the statement with a semicolon before it is handed to ExecuteSql2.
        strSQL += ";"
        '退避ｴﾘｱｸﾘｱ
        For counter = 0 To 99
            ' Resets slots 0 to 99 of all three arrays, including slot 0, which no column fills.
            ' If no row matches, every slot therefore reads 0 afterwards instead of keeping values
            ' from a previous key. A row that is found overwrites slots 1 to 99.
            g有無f1(counter) = 0
            g有無f2(counter) = 0
            g有無f3(counter) = 0
        Next

        ' Covers the connection, query, field reads and label updates. Any exception in them is
        ' shown through JMsgBox under the title 有無Set, with the exception text as the message. By
        ' that point some array slots and labels may already have been updated while the rest
        ' still hold their earlier values.
        Try

            'データベース接続
            DBN.Connect("kokuho", "kokuho", "kokuho", -1)

            'Select文の実行
            Jan_Rec = DBN.ExecuteSql2(strSQL, -1)

            ' When HasRows is True, the following Read is certain to land on a row, so its return
            ' value is not checked. Only the first matching row is used; any further rows with the
            ' same keys are ignored. When there are no rows, the Else branch sets all twenty
            ' labels to empty text in red, and the arrays stay at the zeros written above.
            If Jan_Rec.HasRows = True Then
                'レコードの取得
                Jan_Rec.Read()

                ' Slot n of g有無f1 receives column FLG followed by n as two digits. For example,
                ' slot 7 comes from FLG07 and slot 99 from FLG99.
                g有無f1(1) = Jan_Rec("FLG01")
                g有無f1(2) = Jan_Rec("FLG02")
                g有無f1(3) = Jan_Rec("FLG03")
                g有無f1(4) = Jan_Rec("FLG04")
                g有無f1(5) = Jan_Rec("FLG05")
                g有無f1(6) = Jan_Rec("FLG06")
                g有無f1(7) = Jan_Rec("FLG07")
                g有無f1(8) = Jan_Rec("FLG08")
                g有無f1(9) = Jan_Rec("FLG09")
                g有無f1(10) = Jan_Rec("FLG10")
                g有無f1(11) = Jan_Rec("FLG11")
                g有無f1(12) = Jan_Rec("FLG12")
                g有無f1(13) = Jan_Rec("FLG13")
                g有無f1(14) = Jan_Rec("FLG14")
                g有無f1(15) = Jan_Rec("FLG15")
                g有無f1(16) = Jan_Rec("FLG16")
                g有無f1(17) = Jan_Rec("FLG17")
                g有無f1(18) = Jan_Rec("FLG18")
                g有無f1(19) = Jan_Rec("FLG19")
                g有無f1(20) = Jan_Rec("FLG20")
                g有無f1(21) = Jan_Rec("FLG21")
                g有無f1(22) = Jan_Rec("FLG22")
                g有無f1(23) = Jan_Rec("FLG23")
                g有無f1(24) = Jan_Rec("FLG24")
                g有無f1(25) = Jan_Rec("FLG25")
                g有無f1(26) = Jan_Rec("FLG26")
                g有無f1(27) = Jan_Rec("FLG27")
                g有無f1(28) = Jan_Rec("FLG28")
                g有無f1(29) = Jan_Rec("FLG29")
                g有無f1(30) = Jan_Rec("FLG30")
                g有無f1(31) = Jan_Rec("FLG31")
                g有無f1(32) = Jan_Rec("FLG32")
                g有無f1(33) = Jan_Rec("FLG33")
                g有無f1(34) = Jan_Rec("FLG34")
                g有無f1(35) = Jan_Rec("FLG35")
                g有無f1(36) = Jan_Rec("FLG36")
                g有無f1(37) = Jan_Rec("FLG37")
                g有無f1(38) = Jan_Rec("FLG38")
                g有無f1(39) = Jan_Rec("FLG39")
                g有無f1(40) = Jan_Rec("FLG40")
                g有無f1(41) = Jan_Rec("FLG41")
                g有無f1(42) = Jan_Rec("FLG42")
                g有無f1(43) = Jan_Rec("FLG43")
                g有無f1(44) = Jan_Rec("FLG44")
                g有無f1(45) = Jan_Rec("FLG45")
                g有無f1(46) = Jan_Rec("FLG46")
                g有無f1(47) = Jan_Rec("FLG47")
                g有無f1(48) = Jan_Rec("FLG48")
                g有無f1(49) = Jan_Rec("FLG49")
                g有無f1(50) = Jan_Rec("FLG50")
                g有無f1(51) = Jan_Rec("FLG51")
                g有無f1(52) = Jan_Rec("FLG52")
                g有無f1(53) = Jan_Rec("FLG53")
                g有無f1(54) = Jan_Rec("FLG54")
                g有無f1(55) = Jan_Rec("FLG55")
                g有無f1(56) = Jan_Rec("FLG56")
                g有無f1(57) = Jan_Rec("FLG57")
                g有無f1(58) = Jan_Rec("FLG58")
                g有無f1(59) = Jan_Rec("FLG59")
                g有無f1(60) = Jan_Rec("FLG60")
                g有無f1(61) = Jan_Rec("FLG61")
                g有無f1(62) = Jan_Rec("FLG62")
                g有無f1(63) = Jan_Rec("FLG63")
                g有無f1(64) = Jan_Rec("FLG64")
                g有無f1(65) = Jan_Rec("FLG65")
                g有無f1(66) = Jan_Rec("FLG66")
                g有無f1(67) = Jan_Rec("FLG67")
                g有無f1(68) = Jan_Rec("FLG68")
                g有無f1(69) = Jan_Rec("FLG69")
                g有無f1(70) = Jan_Rec("FLG70")
                g有無f1(71) = Jan_Rec("FLG71")
                g有無f1(72) = Jan_Rec("FLG72")
                g有無f1(73) = Jan_Rec("FLG73")
                g有無f1(74) = Jan_Rec("FLG74")
                g有無f1(75) = Jan_Rec("FLG75")
                g有無f1(76) = Jan_Rec("FLG76")
                g有無f1(77) = Jan_Rec("FLG77")
                g有無f1(78) = Jan_Rec("FLG78")
                g有無f1(79) = Jan_Rec("FLG79")
                g有無f1(80) = Jan_Rec("FLG80")
                g有無f1(81) = Jan_Rec("FLG81")
                g有無f1(82) = Jan_Rec("FLG82")
                g有無f1(83) = Jan_Rec("FLG83")
                g有無f1(84) = Jan_Rec("FLG84")
                g有無f1(85) = Jan_Rec("FLG85")
                g有無f1(86) = Jan_Rec("FLG86")
                g有無f1(87) = Jan_Rec("FLG87")
                g有無f1(88) = Jan_Rec("FLG88")
                g有無f1(89) = Jan_Rec("FLG89")
                g有無f1(90) = Jan_Rec("FLG90")
                g有無f1(91) = Jan_Rec("FLG91")
                g有無f1(92) = Jan_Rec("FLG92")
                g有無f1(93) = Jan_Rec("FLG93")
                g有無f1(94) = Jan_Rec("FLG94")
                g有無f1(95) = Jan_Rec("FLG95")
                g有無f1(96) = Jan_Rec("FLG96")
                g有無f1(97) = Jan_Rec("FLG97")
                g有無f1(98) = Jan_Rec("FLG98")
                g有無f1(99) = Jan_Rec("FLG99")

                ' Slot n of g有無f2 receives column FLG2 followed by n as two digits. For example,
                ' slot 37 comes from FLG237 and slot 99 from FLG299.
                g有無f2(1) = Jan_Rec("FLG201")
                g有無f2(2) = Jan_Rec("FLG202")
                g有無f2(3) = Jan_Rec("FLG203")
                g有無f2(4) = Jan_Rec("FLG204")
                g有無f2(5) = Jan_Rec("FLG205")
                g有無f2(6) = Jan_Rec("FLG206")
                g有無f2(7) = Jan_Rec("FLG207")
                g有無f2(8) = Jan_Rec("FLG208")
                g有無f2(9) = Jan_Rec("FLG209")
                g有無f2(10) = Jan_Rec("FLG210")
                g有無f2(11) = Jan_Rec("FLG211")
                g有無f2(12) = Jan_Rec("FLG212")
                g有無f2(13) = Jan_Rec("FLG213")
                g有無f2(14) = Jan_Rec("FLG214")
                g有無f2(15) = Jan_Rec("FLG215")
                g有無f2(16) = Jan_Rec("FLG216")
                g有無f2(17) = Jan_Rec("FLG217")
                g有無f2(18) = Jan_Rec("FLG218")
                g有無f2(19) = Jan_Rec("FLG219")
                g有無f2(20) = Jan_Rec("FLG220")
                g有無f2(21) = Jan_Rec("FLG221")
                g有無f2(22) = Jan_Rec("FLG222")
                g有無f2(23) = Jan_Rec("FLG223")
                g有無f2(24) = Jan_Rec("FLG224")
                g有無f2(25) = Jan_Rec("FLG225")
                g有無f2(26) = Jan_Rec("FLG226")
                g有無f2(27) = Jan_Rec("FLG227")
                g有無f2(28) = Jan_Rec("FLG228")
                g有無f2(29) = Jan_Rec("FLG229")
                g有無f2(30) = Jan_Rec("FLG230")
                g有無f2(31) = Jan_Rec("FLG231")
                g有無f2(32) = Jan_Rec("FLG232")
                g有無f2(33) = Jan_Rec("FLG233")
                g有無f2(34) = Jan_Rec("FLG234")
                g有無f2(35) = Jan_Rec("FLG235")
                g有無f2(36) = Jan_Rec("FLG236")
                g有無f2(37) = Jan_Rec("FLG237")
                g有無f2(38) = Jan_Rec("FLG238")
                g有無f2(39) = Jan_Rec("FLG239")
                g有無f2(40) = Jan_Rec("FLG240")
                g有無f2(41) = Jan_Rec("FLG241")
                g有無f2(42) = Jan_Rec("FLG242")
                g有無f2(43) = Jan_Rec("FLG243")
                g有無f2(44) = Jan_Rec("FLG244")
                g有無f2(45) = Jan_Rec("FLG245")
                g有無f2(46) = Jan_Rec("FLG246")
                g有無f2(47) = Jan_Rec("FLG247")
                g有無f2(48) = Jan_Rec("FLG248")
                g有無f2(49) = Jan_Rec("FLG249")
                g有無f2(50) = Jan_Rec("FLG250")
                g有無f2(51) = Jan_Rec("FLG251")
                g有無f2(52) = Jan_Rec("FLG252")
                g有無f2(53) = Jan_Rec("FLG253")
                g有無f2(54) = Jan_Rec("FLG254")
                g有無f2(55) = Jan_Rec("FLG255")
                g有無f2(56) = Jan_Rec("FLG256")
                g有無f2(57) = Jan_Rec("FLG257")
                g有無f2(58) = Jan_Rec("FLG258")
                g有無f2(59) = Jan_Rec("FLG259")
                g有無f2(60) = Jan_Rec("FLG260")
                g有無f2(61) = Jan_Rec("FLG261")
                g有無f2(62) = Jan_Rec("FLG262")
                g有無f2(63) = Jan_Rec("FLG263")
                g有無f2(64) = Jan_Rec("FLG264")
                g有無f2(65) = Jan_Rec("FLG265")
                g有無f2(66) = Jan_Rec("FLG266")
                g有無f2(67) = Jan_Rec("FLG267")
                g有無f2(68) = Jan_Rec("FLG268")
                g有無f2(69) = Jan_Rec("FLG269")
                g有無f2(70) = Jan_Rec("FLG270")
                g有無f2(71) = Jan_Rec("FLG271")
                g有無f2(72) = Jan_Rec("FLG272")
                g有無f2(73) = Jan_Rec("FLG273")
                g有無f2(74) = Jan_Rec("FLG274")
                g有無f2(75) = Jan_Rec("FLG275")
                g有無f2(76) = Jan_Rec("FLG276")
                g有無f2(77) = Jan_Rec("FLG277")
                g有無f2(78) = Jan_Rec("FLG278")
                g有無f2(79) = Jan_Rec("FLG279")
                g有無f2(80) = Jan_Rec("FLG280")
                g有無f2(81) = Jan_Rec("FLG281")
                g有無f2(82) = Jan_Rec("FLG282")
                g有無f2(83) = Jan_Rec("FLG283")
                g有無f2(84) = Jan_Rec("FLG284")
                g有無f2(85) = Jan_Rec("FLG285")
                g有無f2(86) = Jan_Rec("FLG286")
                g有無f2(87) = Jan_Rec("FLG287")
                g有無f2(88) = Jan_Rec("FLG288")
                g有無f2(89) = Jan_Rec("FLG289")
                g有無f2(90) = Jan_Rec("FLG290")
                g有無f2(91) = Jan_Rec("FLG291")
                g有無f2(92) = Jan_Rec("FLG292")
                g有無f2(93) = Jan_Rec("FLG293")
                g有無f2(94) = Jan_Rec("FLG294")
                g有無f2(95) = Jan_Rec("FLG295")
                g有無f2(96) = Jan_Rec("FLG296")
                g有無f2(97) = Jan_Rec("FLG297")
                g有無f2(98) = Jan_Rec("FLG298")
                g有無f2(99) = Jan_Rec("FLG299")

                ' Slot n of g有無f3 receives column FLG3 followed by n as two digits. For example,
                ' slot 10 comes from FLG310 and slot 70 from FLG370.
                g有無f3(1) = Jan_Rec("FLG301")
                g有無f3(2) = Jan_Rec("FLG302")
                g有無f3(3) = Jan_Rec("FLG303")
                g有無f3(4) = Jan_Rec("FLG304")
                g有無f3(5) = Jan_Rec("FLG305")
                g有無f3(6) = Jan_Rec("FLG306")
                g有無f3(7) = Jan_Rec("FLG307")
                g有無f3(8) = Jan_Rec("FLG308")
                g有無f3(9) = Jan_Rec("FLG309")
                g有無f3(10) = Jan_Rec("FLG310")
                g有無f3(11) = Jan_Rec("FLG311")
                g有無f3(12) = Jan_Rec("FLG312")
                g有無f3(13) = Jan_Rec("FLG313")
                g有無f3(14) = Jan_Rec("FLG314")
                g有無f3(15) = Jan_Rec("FLG315")
                g有無f3(16) = Jan_Rec("FLG316")
                g有無f3(17) = Jan_Rec("FLG317")
                g有無f3(18) = Jan_Rec("FLG318")
                g有無f3(19) = Jan_Rec("FLG319")
                g有無f3(20) = Jan_Rec("FLG320")
                g有無f3(21) = Jan_Rec("FLG321")
                g有無f3(22) = Jan_Rec("FLG322")
                g有無f3(23) = Jan_Rec("FLG323")
                g有無f3(24) = Jan_Rec("FLG324")
                g有無f3(25) = Jan_Rec("FLG325")
                g有無f3(26) = Jan_Rec("FLG326")
                g有無f3(27) = Jan_Rec("FLG327")
                g有無f3(28) = Jan_Rec("FLG328")
                g有無f3(29) = Jan_Rec("FLG329")
                g有無f3(30) = Jan_Rec("FLG330")
                g有無f3(31) = Jan_Rec("FLG331")
                g有無f3(32) = Jan_Rec("FLG332")
                g有無f3(33) = Jan_Rec("FLG333")
                g有無f3(34) = Jan_Rec("FLG334")
                g有無f3(35) = Jan_Rec("FLG335")
                g有無f3(36) = Jan_Rec("FLG336")
                g有無f3(37) = Jan_Rec("FLG337")
                g有無f3(38) = Jan_Rec("FLG338")
                g有無f3(39) = Jan_Rec("FLG339")
                g有無f3(40) = Jan_Rec("FLG340")
                g有無f3(41) = Jan_Rec("FLG341")
                g有無f3(42) = Jan_Rec("FLG342")
                g有無f3(43) = Jan_Rec("FLG343")
                g有無f3(44) = Jan_Rec("FLG344")
                g有無f3(45) = Jan_Rec("FLG345")
                g有無f3(46) = Jan_Rec("FLG346")
                g有無f3(47) = Jan_Rec("FLG347")
                g有無f3(48) = Jan_Rec("FLG348")
                g有無f3(49) = Jan_Rec("FLG349")
                g有無f3(50) = Jan_Rec("FLG350")
                g有無f3(51) = Jan_Rec("FLG351")
                g有無f3(52) = Jan_Rec("FLG352")
                g有無f3(53) = Jan_Rec("FLG353")
                g有無f3(54) = Jan_Rec("FLG354")
                g有無f3(55) = Jan_Rec("FLG355")
                g有無f3(56) = Jan_Rec("FLG356")
                g有無f3(57) = Jan_Rec("FLG357")
                g有無f3(58) = Jan_Rec("FLG358")
                g有無f3(59) = Jan_Rec("FLG359")
                g有無f3(60) = Jan_Rec("FLG360")
                g有無f3(61) = Jan_Rec("FLG361")
                g有無f3(62) = Jan_Rec("FLG362")
                g有無f3(63) = Jan_Rec("FLG363")
                g有無f3(64) = Jan_Rec("FLG364")
                g有無f3(65) = Jan_Rec("FLG365")
                g有無f3(66) = Jan_Rec("FLG366")
                g有無f3(67) = Jan_Rec("FLG367")
                g有無f3(68) = Jan_Rec("FLG368")
                g有無f3(69) = Jan_Rec("FLG369")
                g有無f3(70) = Jan_Rec("FLG370")
                g有無f3(71) = Jan_Rec("FLG371")
                g有無f3(72) = Jan_Rec("FLG372")
                g有無f3(73) = Jan_Rec("FLG373")
                g有無f3(74) = Jan_Rec("FLG374")
                g有無f3(75) = Jan_Rec("FLG375")
                g有無f3(76) = Jan_Rec("FLG376")
                g有無f3(77) = Jan_Rec("FLG377")
                g有無f3(78) = Jan_Rec("FLG378")
                g有無f3(79) = Jan_Rec("FLG379")
                g有無f3(80) = Jan_Rec("FLG380")
                g有無f3(81) = Jan_Rec("FLG381")
                g有無f3(82) = Jan_Rec("FLG382")
                g有無f3(83) = Jan_Rec("FLG383")
                g有無f3(84) = Jan_Rec("FLG384")
                g有無f3(85) = Jan_Rec("FLG385")
                g有無f3(86) = Jan_Rec("FLG386")
                g有無f3(87) = Jan_Rec("FLG387")
                g有無f3(88) = Jan_Rec("FLG388")
                g有無f3(89) = Jan_Rec("FLG389")
                g有無f3(90) = Jan_Rec("FLG390")
                g有無f3(91) = Jan_Rec("FLG391")
                g有無f3(92) = Jan_Rec("FLG392")
                g有無f3(93) = Jan_Rec("FLG393")
                g有無f3(94) = Jan_Rec("FLG394")
                g有無f3(95) = Jan_Rec("FLG395")
                g有無f3(96) = Jan_Rec("FLG396")
                g有無f3(97) = Jan_Rec("FLG397")
                g有無f3(98) = Jan_Rec("FLG398")
                g有無f3(99) = Jan_Rec("FLG399")

                ' Each of the ten pairs below follows one rule. The first slot drives the label
                ' ending in F, and the next slot drives the label without F. A value of exactly 1
                ' shows 有 in blue; any other value, including 0, shows 無 in red. For example,
                ' g有無f2(37)=1 and g有無f2(38)=0 give Y070321F 有 in blue and Y070321 無 in red.
                If g有無f2(37) = 1 Then
                    有無Y070321F.Text = "有"
                    有無Y070321F.ForeColor = Color.Blue
                Else
                    有無Y070321F.Text = "無"
                    有無Y070321F.ForeColor = Color.Red
                End If
                ' Second half of the first pair, from slot 38, which was loaded from FLG238.
                If g有無f2(38) = 1 Then
                    有無Y070321.Text = "有"
                    有無Y070321.ForeColor = Color.Blue
                Else
                    有無Y070321.Text = "無"
                    有無Y070321.ForeColor = Color.Red
                End If
                ' Slots 39 and 40 drive the Y070322 pair, continuing straight on from the first
                ' pair.
                If g有無f2(39) = 1 Then
                    有無Y070322F.Text = "有"
                    有無Y070322F.ForeColor = Color.Blue
                Else
                    有無Y070322F.Text = "無"
                    有無Y070322F.ForeColor = Color.Red
                End If
                If g有無f2(40) = 1 Then
                    有無Y070322.Text = "有"
                    有無Y070322.ForeColor = Color.Blue
                Else
                    有無Y070322.Text = "無"
                    有無Y070322.ForeColor = Color.Red
                End If
                ' The g有無f2 slots used here jump from 40 to 59. Slots 41 to 58 are loaded above
                ' but are not shown by this method, so they matter only to code that reads the
                ' arrays afterwards.
                If g有無f2(59) = 1 Then
                    有無Y070323F.Text = "有"
                    有無Y070323F.ForeColor = Color.Blue
                Else
                    有無Y070323F.Text = "無"
                    有無Y070323F.ForeColor = Color.Red
                End If
                ' Slot 60, from FLG260, drives the plain Y070323 label.
                If g有無f2(60) = 1 Then
                    有無Y070323.Text = "有"
                    有無Y070323.ForeColor = Color.Blue
                Else
                    有無Y070323.Text = "無"
                    有無Y070323.ForeColor = Color.Red
                End If
                ' Slots 75 and 76 of g有無f2 drive the Y070324 pair.
                If g有無f2(75) = 1 Then
                    有無Y070324F.Text = "有"
                    有無Y070324F.ForeColor = Color.Blue
                Else
                    有無Y070324F.Text = "無"
                    有無Y070324F.ForeColor = Color.Red
                End If
                If g有無f2(76) = 1 Then
                    有無Y070324.Text = "有"
                    有無Y070324.ForeColor = Color.Blue
                Else
                    有無Y070324.Text = "無"
                    有無Y070324.ForeColor = Color.Red
                End If
                ' Slots 88 and 89 drive the Y070325 pair. This is the last pair read from g有無f2.
                If g有無f2(88) = 1 Then
                    有無Y070325F.Text = "有"
                    有無Y070325F.ForeColor = Color.Blue
                Else
                    有無Y070325F.Text = "無"
                    有無Y070325F.ForeColor = Color.Red
                End If
                If g有無f2(89) = 1 Then
                    有無Y070325.Text = "有"
                    有無Y070325.ForeColor = Color.Blue
                Else
                    有無Y070325.Text = "無"
                    有無Y070325.ForeColor = Color.Red
                End If
                ' The display switches to g有無f3 here, with slots 10 and 11 (FLG310 and FLG311)
                ' driving the Y070326 pair.
                If g有無f3(10) = 1 Then
                    有無Y070326F.Text = "有"
                    有無Y070326F.ForeColor = Color.Blue
                Else
                    有無Y070326F.Text = "無"
                    有無Y070326F.ForeColor = Color.Red
                End If
                If g有無f3(11) = 1 Then
                    有無Y070326.Text = "有"
                    有無Y070326.ForeColor = Color.Blue
                Else
                    有無Y070326.Text = "無"
                    有無Y070326.ForeColor = Color.Red
                End If
                ' The next three pairs use consecutive g有無f3 slots 42 to 47. Slots 42 and 43 drive
                ' Y070327, 44 and 45 drive Y070328, and 46 and 47 drive Y070329.
                If g有無f3(42) = 1 Then
                    有無Y070327F.Text = "有"
                    有無Y070327F.ForeColor = Color.Blue
                Else
                    有無Y070327F.Text = "無"
                    有無Y070327F.ForeColor = Color.Red
                End If
                If g有無f3(43) = 1 Then
                    有無Y070327.Text = "有"
                    有無Y070327.ForeColor = Color.Blue
                Else
                    有無Y070327.Text = "無"
                    有無Y070327.ForeColor = Color.Red
                End If
                ' Slot 44, from FLG344, drives Y070328F, and slot 45 drives Y070328.
                If g有無f3(44) = 1 Then
                    有無Y070328F.Text = "有"
                    有無Y070328F.ForeColor = Color.Blue
                Else
                    有無Y070328F.Text = "無"
                    有無Y070328F.ForeColor = Color.Red
                End If
                If g有無f3(45) = 1 Then
                    有無Y070328.Text = "有"
                    有無Y070328.ForeColor = Color.Blue
                Else
                    有無Y070328.Text = "無"
                    有無Y070328.ForeColor = Color.Red
                End If
                ' Slot 46 drives Y070329F, and slot 47 drives Y070329.
                If g有無f3(46) = 1 Then
                    有無Y070329F.Text = "有"
                    有無Y070329F.ForeColor = Color.Blue
                Else
                    有無Y070329F.Text = "無"
                    有無Y070329F.ForeColor = Color.Red
                End If
                If g有無f3(47) = 1 Then
                    有無Y070329.Text = "有"
                    有無Y070329.ForeColor = Color.Blue
                Else
                    有無Y070329.Text = "無"
                    有無Y070329.ForeColor = Color.Red
                End If
                ' The last pair uses g有無f3 slots 69 and 70 for the labels with suffix 2A.
                If g有無f3(69) = 1 Then
                    有無Y07032AF.Text = "有"
                    有無Y07032AF.ForeColor = Color.Blue
                Else
                    有無Y07032AF.Text = "無"
                    有無Y07032AF.ForeColor = Color.Red
                End If
                ' Slot 70, from FLG370, is the last flag shown. After this the reader holds
                ' nothing more that the method uses.
                If g有無f3(70) = 1 Then
                    有無Y07032A.Text = "有"
                    有無Y07032A.ForeColor = Color.Blue
                Else
                    有無Y07032A.Text = "無"
                    有無Y07032A.ForeColor = Color.Red
                End If

            Else
                有無Y070321F.Text = ""
                有無Y070321F.ForeColor = Color.Red
                有無Y070321.Text = ""
                有無Y070321.ForeColor = Color.Red
                有無Y070322F.Text = ""
                有無Y070322F.ForeColor = Color.Red
                有無Y070322.Text = ""
                有無Y070322.ForeColor = Color.Red
                有無Y070323F.Text = ""
                有無Y070323F.ForeColor = Color.Red
                有無Y070323.Text = ""
                有無Y070323.ForeColor = Color.Red
                有無Y070324F.Text = ""
                有無Y070324F.ForeColor = Color.Red
                有無Y070324.Text = ""
                有無Y070324.ForeColor = Color.Red
                有無Y070325F.Text = ""
                有無Y070325F.ForeColor = Color.Red
                有無Y070325.Text = ""
                有無Y070325.ForeColor = Color.Red
                有無Y070326F.Text = ""
                有無Y070326F.ForeColor = Color.Red
                有無Y070326.Text = ""
                有無Y070326.ForeColor = Color.Red
                有無Y070327F.Text = ""
                有無Y070327F.ForeColor = Color.Red
                有無Y070327.Text = ""
                有無Y070327.ForeColor = Color.Red
                有無Y070328F.Text = ""
                有無Y070328F.ForeColor = Color.Red
                有無Y070328.Text = ""
                有無Y070328.ForeColor = Color.Red
                有無Y070329F.Text = ""
                有無Y070329F.ForeColor = Color.Red
                有無Y070329.Text = ""
                有無Y070329.ForeColor = Color.Red
                有無Y07032AF.Text = ""
                有無Y07032AF.ForeColor = Color.Red
                有無Y07032A.Text = ""
                有無Y07032A.ForeColor = Color.Red
            End If

            ' Runs only on the path with no exception. When an exception is thrown, control jumps
            ' to the Catch block, and only DBN.Dispose in Finally runs. The reader is not read
            ' after this point, so it is disposed after the connection is closed.
            DBN.Disconnect()
            ' Releases the reader returned by ExecuteSql2 on the success path. Both the rows
            ' branch and the no-rows branch reach this line.
            Jan_Rec.Dispose()

        Catch ex As Exception
            '例外が発生した時の処理
            JMsgBox("有無Set", ex.Message)
        Finally
            ' Runs whether the Try block finished normally or threw, so DBN is disposed on both
            ' paths once control has entered the Try.
            DBN.Dispose()
        End Try

    End Sub

End Class
