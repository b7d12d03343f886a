' Sets a block of 有/無 labels on the page from one row of the 実績有無表 table. Prs_有無Set first calls
' jan.JAN更新 and stops with a message if it returns False. Only after that does it zero the three
' flag arrays g有無f1, g有無f2 and g有無f3, query the row matching the gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ values, and copy columns FLG01–FLG99, FLG201–FLG299 and FLG301–FLG399 into slots
' 1–99 of those arrays. Selected slots of g有無f2 and g有無f3 then set ten pairs of labels to 有 in
' blue or 無 in red, and all twenty labels are blanked when no row matches. The arrays and key
' values are declared outside this method, so any other code that reads the arrays sees whatever
' this call left in them.
Imports System.Data.Odbc

Partial Public Class JMENU1_K722
    Inherits System.Web.UI.Page

#Region "有無Set"
    ''' <summary>
    ''' Order matters here: the JAN update must succeed before anything is reset or read, then the
    ''' arrays are zeroed, then the row is loaded, and only then are the labels written from the
    ''' arrays. Because of that, the labels always reflect either the freshly loaded flags or, when
    ''' no row exists, a blank state, never a mix of old and new values.
    ''' </summary>
    Private Sub Prs_有無Set()
        ' Starts as Nothing so the variable is assigned before the Try; on the normal path it is
        ' disposed after the label updates.
        Dim DBDR1 As OdbcDataReader = Nothing
        Dim sql As String = ""
        ' Created outside the Try so that the Finally block can dispose it on every exit from the
        ' Try, including the Exit Sub in the Catch.
        Dim DB As New OdbcDbIf

        'JAN更新
        If jan.JAN更新(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887) = False Then
            ' On this failure path the method returns before the arrays are zeroed and before any
            ' label is touched. The page therefore keeps showing whatever the previous call set,
            ' and the arrays keep their previous contents.
            JMsgBox("実績有無ファイル", "更新に失敗しました。")
            Exit Sub
        End If

        ' Builds a single-row lookup keyed on year, TCD and HCD. For example, with gﾈﾝﾄﾞ = 5,
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 13 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 100, the text becomes: Select * From 実績有無表 Where
        ' NENDO ='5'   And TCD =13   And HCD =100;
        sql = "Select"
        sql = sql & " *"
        sql = sql & " From 実績有無表"
        ' NENDO is compared as a quoted string, so any single quote in the value is doubled first.
        ' For example, a value of ab'c is written as 'ab''c'.
        sql = sql & " Where NENDO ='" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "'"
        ' TCD and HCD are written without quotes, so they are compared as numbers and their text
        ' goes into the SQL as it stands.
        sql = sql & "   And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        sql = sql & "   And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        sql = sql & ";"

        ' Clears slots 0 through 99 of all three arrays before the query runs. When no row
        ' matches, every flag therefore reads 0 rather than a value left over from an earlier
        ' call. Slot 0 is never loaded below, so it always stays 0 after this method.
        For i As Integer = 0 To 99 Step 1
            g有無f1(i) = 0
            g有無f2(i) = 0
            g有無f3(i) = 0
        Next i

        Try
            ' The connection is opened inside the Try so that a connect failure is reported by the
            ' Catch instead of escaping the page.
            Call DB.Connect("kokuho", "kokuho", "kokuho", -1)
            ' The reader returned here is read at most once. Each flag column is then fetched from
            ' it by name.
            DBDR1 = DB.ExecuteSql2(sql, -1)
            ' When no row matches, the Else branch sets all twenty labels to an empty string in
            ' red. This ensures that no 有/無 text from an earlier call stays on screen, while the
            ' arrays keep the zeros set above.
            If DBDR1.HasRows Then
                ' Only the first row is read; if several rows match the same NENDO, TCD and HCD,
                ' the rest are ignored. After this Read, slot n of g有無f1 takes column FLGnn, so
                ' for example FLG07 goes into slot 7.
                DBDR1.Read()
                '１．複保ファイル取得
                g有無f1(1) = DBDR1("FLG01")
                ' Each column value is converted on assignment to the array's element type. If a
                ' conversion throws, control jumps to the Catch with the arrays only partly filled
                ' and the labels not yet changed.
                g有無f1(2) = DBDR1("FLG02")
                g有無f1(3) = DBDR1("FLG03")
                g有無f1(4) = DBDR1("FLG04")
                g有無f1(5) = DBDR1("FLG05")
                g有無f1(6) = DBDR1("FLG06")
                g有無f1(7) = DBDR1("FLG07")
                g有無f1(8) = DBDR1("FLG08")
                g有無f1(9) = DBDR1("FLG09")
                g有無f1(10) = DBDR1("FLG10")
                g有無f1(11) = DBDR1("FLG11")
                g有無f1(12) = DBDR1("FLG12")
                g有無f1(13) = DBDR1("FLG13")
                g有無f1(14) = DBDR1("FLG14")
                g有無f1(15) = DBDR1("FLG15")
                g有無f1(16) = DBDR1("FLG16")
                g有無f1(17) = DBDR1("FLG17")
                g有無f1(18) = DBDR1("FLG18")
                g有無f1(19) = DBDR1("FLG19")
                g有無f1(20) = DBDR1("FLG20")
                g有無f1(21) = DBDR1("FLG21")
                g有無f1(22) = DBDR1("FLG22")
                g有無f1(23) = DBDR1("FLG23")
                g有無f1(24) = DBDR1("FLG24")
                g有無f1(25) = DBDR1("FLG25")
                g有無f1(26) = DBDR1("FLG26")
                g有無f1(27) = DBDR1("FLG27")
                g有無f1(28) = DBDR1("FLG28")
                g有無f1(29) = DBDR1("FLG29")
                g有無f1(30) = DBDR1("FLG30")
                g有無f1(31) = DBDR1("FLG31")
                g有無f1(32) = DBDR1("FLG32")
                g有無f1(33) = DBDR1("FLG33")
                g有無f1(34) = DBDR1("FLG34")
                g有無f1(35) = DBDR1("FLG35")
                g有無f1(36) = DBDR1("FLG36")
                g有無f1(37) = DBDR1("FLG37")
                g有無f1(38) = DBDR1("FLG38")
                g有無f1(39) = DBDR1("FLG39")
                g有無f1(40) = DBDR1("FLG40")
                g有無f1(41) = DBDR1("FLG41")
                g有無f1(42) = DBDR1("FLG42")
                g有無f1(43) = DBDR1("FLG43")
                g有無f1(44) = DBDR1("FLG44")
                g有無f1(45) = DBDR1("FLG45")
                g有無f1(46) = DBDR1("FLG46")
                g有無f1(47) = DBDR1("FLG47")
                g有無f1(48) = DBDR1("FLG48")
                g有無f1(49) = DBDR1("FLG49")
                g有無f1(50) = DBDR1("FLG50")
                g有無f1(51) = DBDR1("FLG51")
                g有無f1(52) = DBDR1("FLG52")
                g有無f1(53) = DBDR1("FLG53")
                g有無f1(54) = DBDR1("FLG54")
                g有無f1(55) = DBDR1("FLG55")
                g有無f1(56) = DBDR1("FLG56")
                g有無f1(57) = DBDR1("FLG57")
                g有無f1(58) = DBDR1("FLG58")
                g有無f1(59) = DBDR1("FLG59")
                g有無f1(60) = DBDR1("FLG60")
                g有無f1(61) = DBDR1("FLG61")
                g有無f1(62) = DBDR1("FLG62")
                g有無f1(63) = DBDR1("FLG63")
                g有無f1(64) = DBDR1("FLG64")
                g有無f1(65) = DBDR1("FLG65")
                g有無f1(66) = DBDR1("FLG66")
                g有無f1(67) = DBDR1("FLG67")
                g有無f1(68) = DBDR1("FLG68")
                g有無f1(69) = DBDR1("FLG69")
                g有無f1(70) = DBDR1("FLG70")
                g有無f1(71) = DBDR1("FLG71")
                g有無f1(72) = DBDR1("FLG72")
                g有無f1(73) = DBDR1("FLG73")
                g有無f1(74) = DBDR1("FLG74")
                g有無f1(75) = DBDR1("FLG75")
                g有無f1(76) = DBDR1("FLG76")
                g有無f1(77) = DBDR1("FLG77")
                g有無f1(78) = DBDR1("FLG78")
                g有無f1(79) = DBDR1("FLG79")
                g有無f1(80) = DBDR1("FLG80")
                g有無f1(81) = DBDR1("FLG81")
                g有無f1(82) = DBDR1("FLG82")
                g有無f1(83) = DBDR1("FLG83")
                g有無f1(84) = DBDR1("FLG84")
                g有無f1(85) = DBDR1("FLG85")
                g有無f1(86) = DBDR1("FLG86")
                g有無f1(87) = DBDR1("FLG87")
                g有無f1(88) = DBDR1("FLG88")
                g有無f1(89) = DBDR1("FLG89")
                g有無f1(90) = DBDR1("FLG90")
                g有無f1(91) = DBDR1("FLG91")
                g有無f1(92) = DBDR1("FLG92")
                g有無f1(93) = DBDR1("FLG93")
                g有無f1(94) = DBDR1("FLG94")
                g有無f1(95) = DBDR1("FLG95")
                g有無f1(96) = DBDR1("FLG96")
                g有無f1(97) = DBDR1("FLG97")
                g有無f1(98) = DBDR1("FLG98")
                g有無f1(99) = DBDR1("FLG99")

                '２．後保ファイル取得
                g有無f2(1) = DBDR1("FLG201")
                ' Slot n of g有無f2 takes column FLG2nn, so for example FLG229 goes into slot 29,
                ' which drives 有無Y070221F below.
                g有無f2(2) = DBDR1("FLG202")
                g有無f2(3) = DBDR1("FLG203")
                g有無f2(4) = DBDR1("FLG204")
                g有無f2(5) = DBDR1("FLG205")
                g有無f2(6) = DBDR1("FLG206")
                g有無f2(7) = DBDR1("FLG207")
                g有無f2(8) = DBDR1("FLG208")
                g有無f2(9) = DBDR1("FLG209")
                g有無f2(10) = DBDR1("FLG210")
                g有無f2(11) = DBDR1("FLG211")
                g有無f2(12) = DBDR1("FLG212")
                g有無f2(13) = DBDR1("FLG213")
                g有無f2(14) = DBDR1("FLG214")
                g有無f2(15) = DBDR1("FLG215")
                g有無f2(16) = DBDR1("FLG216")
                g有無f2(17) = DBDR1("FLG217")
                g有無f2(18) = DBDR1("FLG218")
                g有無f2(19) = DBDR1("FLG219")
                g有無f2(20) = DBDR1("FLG220")
                g有無f2(21) = DBDR1("FLG221")
                g有無f2(22) = DBDR1("FLG222")
                g有無f2(23) = DBDR1("FLG223")
                g有無f2(24) = DBDR1("FLG224")
                g有無f2(25) = DBDR1("FLG225")
                g有無f2(26) = DBDR1("FLG226")
                g有無f2(27) = DBDR1("FLG227")
                g有無f2(28) = DBDR1("FLG228")
                g有無f2(29) = DBDR1("FLG229")
                g有無f2(30) = DBDR1("FLG230")
                g有無f2(31) = DBDR1("FLG231")
                g有無f2(32) = DBDR1("FLG232")
                g有無f2(33) = DBDR1("FLG233")
                g有無f2(34) = DBDR1("FLG234")
                g有無f2(35) = DBDR1("FLG235")
                g有無f2(36) = DBDR1("FLG236")
                g有無f2(37) = DBDR1("FLG237")
                g有無f2(38) = DBDR1("FLG238")
                g有無f2(39) = DBDR1("FLG239")
                g有無f2(40) = DBDR1("FLG240")
                g有無f2(41) = DBDR1("FLG241")
                g有無f2(42) = DBDR1("FLG242")
                g有無f2(43) = DBDR1("FLG243")
                g有無f2(44) = DBDR1("FLG244")
                g有無f2(45) = DBDR1("FLG245")
                g有無f2(46) = DBDR1("FLG246")
                g有無f2(47) = DBDR1("FLG247")
                g有無f2(48) = DBDR1("FLG248")
                g有無f2(49) = DBDR1("FLG249")
                g有無f2(50) = DBDR1("FLG250")
                g有無f2(51) = DBDR1("FLG251")
                g有無f2(52) = DBDR1("FLG252")
                g有無f2(53) = DBDR1("FLG253")
                g有無f2(54) = DBDR1("FLG254")
                g有無f2(55) = DBDR1("FLG255")
                g有無f2(56) = DBDR1("FLG256")
                g有無f2(57) = DBDR1("FLG257")
                g有無f2(58) = DBDR1("FLG258")
                g有無f2(59) = DBDR1("FLG259")
                g有無f2(60) = DBDR1("FLG260")
                g有無f2(61) = DBDR1("FLG261")
                g有無f2(62) = DBDR1("FLG262")
                g有無f2(63) = DBDR1("FLG263")
                g有無f2(64) = DBDR1("FLG264")
                g有無f2(65) = DBDR1("FLG265")
                g有無f2(66) = DBDR1("FLG266")
                g有無f2(67) = DBDR1("FLG267")
                g有無f2(68) = DBDR1("FLG268")
                g有無f2(69) = DBDR1("FLG269")
                g有無f2(70) = DBDR1("FLG270")
                g有無f2(71) = DBDR1("FLG271")
                g有無f2(72) = DBDR1("FLG272")
                g有無f2(73) = DBDR1("FLG273")
                g有無f2(74) = DBDR1("FLG274")
                g有無f2(75) = DBDR1("FLG275")
                g有無f2(76) = DBDR1("FLG276")
                g有無f2(77) = DBDR1("FLG277")
                g有無f2(78) = DBDR1("FLG278")
                g有無f2(79) = DBDR1("FLG279")
                g有無f2(80) = DBDR1("FLG280")
                g有無f2(81) = DBDR1("FLG281")
                g有無f2(82) = DBDR1("FLG282")
                g有無f2(83) = DBDR1("FLG283")
                g有無f2(84) = DBDR1("FLG284")
                g有無f2(85) = DBDR1("FLG285")
                g有無f2(86) = DBDR1("FLG286")
                g有無f2(87) = DBDR1("FLG287")
                g有無f2(88) = DBDR1("FLG288")
                g有無f2(89) = DBDR1("FLG289")
                g有無f2(90) = DBDR1("FLG290")
                g有無f2(91) = DBDR1("FLG291")
                g有無f2(92) = DBDR1("FLG292")
                g有無f2(93) = DBDR1("FLG293")
                g有無f2(94) = DBDR1("FLG294")
                g有無f2(95) = DBDR1("FLG295")
                g有無f2(96) = DBDR1("FLG296")
                g有無f2(97) = DBDR1("FLG297")
                g有無f2(98) = DBDR1("FLG298")
                g有無f2(99) = DBDR1("FLG299")

                '３．３号ファイル取得
                g有無f3(1) = DBDR1("FLG301")
                ' Slot n of g有無f3 takes column FLG3nn, so for example FLG365 goes into slot 65,
                ' which drives 有無Y07022AF below. None of g有無f1 is read back in this method.
                g有無f3(2) = DBDR1("FLG302")
                g有無f3(3) = DBDR1("FLG303")
                g有無f3(4) = DBDR1("FLG304")
                g有無f3(5) = DBDR1("FLG305")
                g有無f3(6) = DBDR1("FLG306")
                g有無f3(7) = DBDR1("FLG307")
                g有無f3(8) = DBDR1("FLG308")
                g有無f3(9) = DBDR1("FLG309")
                g有無f3(10) = DBDR1("FLG310")
                g有無f3(11) = DBDR1("FLG311")
                g有無f3(12) = DBDR1("FLG312")
                g有無f3(13) = DBDR1("FLG313")
                g有無f3(14) = DBDR1("FLG314")
                g有無f3(15) = DBDR1("FLG315")
                g有無f3(16) = DBDR1("FLG316")
                g有無f3(17) = DBDR1("FLG317")
                g有無f3(18) = DBDR1("FLG318")
                g有無f3(19) = DBDR1("FLG319")
                g有無f3(20) = DBDR1("FLG320")
                g有無f3(21) = DBDR1("FLG321")
                g有無f3(22) = DBDR1("FLG322")
                g有無f3(23) = DBDR1("FLG323")
                g有無f3(24) = DBDR1("FLG324")
                g有無f3(25) = DBDR1("FLG325")
                g有無f3(26) = DBDR1("FLG326")
                g有無f3(27) = DBDR1("FLG327")
                g有無f3(28) = DBDR1("FLG328")
                g有無f3(29) = DBDR1("FLG329")
                g有無f3(30) = DBDR1("FLG330")
                g有無f3(31) = DBDR1("FLG331")
                g有無f3(32) = DBDR1("FLG332")
                g有無f3(33) = DBDR1("FLG333")
                g有無f3(34) = DBDR1("FLG334")
                g有無f3(35) = DBDR1("FLG335")
                g有無f3(36) = DBDR1("FLG336")
                g有無f3(37) = DBDR1("FLG337")
                g有無f3(38) = DBDR1("FLG338")
                g有無f3(39) = DBDR1("FLG339")
                g有無f3(40) = DBDR1("FLG340")
                g有無f3(41) = DBDR1("FLG341")
                g有無f3(42) = DBDR1("FLG342")
                g有無f3(43) = DBDR1("FLG343")
                g有無f3(44) = DBDR1("FLG344")
                g有無f3(45) = DBDR1("FLG345")
                g有無f3(46) = DBDR1("FLG346")
                g有無f3(47) = DBDR1("FLG347")
                g有無f3(48) = DBDR1("FLG348")
                g有無f3(49) = DBDR1("FLG349")
                g有無f3(50) = DBDR1("FLG350")
                g有無f3(51) = DBDR1("FLG351")
                g有無f3(52) = DBDR1("FLG352")
                g有無f3(53) = DBDR1("FLG353")
                g有無f3(54) = DBDR1("FLG354")
                g有無f3(55) = DBDR1("FLG355")
                g有無f3(56) = DBDR1("FLG356")
                g有無f3(57) = DBDR1("FLG357")
                g有無f3(58) = DBDR1("FLG358")
                g有無f3(59) = DBDR1("FLG359")
                g有無f3(60) = DBDR1("FLG360")
                g有無f3(61) = DBDR1("FLG361")
                g有無f3(62) = DBDR1("FLG362")
                g有無f3(63) = DBDR1("FLG363")
                g有無f3(64) = DBDR1("FLG364")
                g有無f3(65) = DBDR1("FLG365")
                g有無f3(66) = DBDR1("FLG366")
                g有無f3(67) = DBDR1("FLG367")
                g有無f3(68) = DBDR1("FLG368")
                g有無f3(69) = DBDR1("FLG369")
                g有無f3(70) = DBDR1("FLG370")
                g有無f3(71) = DBDR1("FLG371")
                g有無f3(72) = DBDR1("FLG372")
                g有無f3(73) = DBDR1("FLG373")
                g有無f3(74) = DBDR1("FLG374")
                g有無f3(75) = DBDR1("FLG375")
                g有無f3(76) = DBDR1("FLG376")
                g有無f3(77) = DBDR1("FLG377")
                g有無f3(78) = DBDR1("FLG378")
                g有無f3(79) = DBDR1("FLG379")
                g有無f3(80) = DBDR1("FLG380")
                g有無f3(81) = DBDR1("FLG381")
                g有無f3(82) = DBDR1("FLG382")
                g有無f3(83) = DBDR1("FLG383")
                g有無f3(84) = DBDR1("FLG384")
                g有無f3(85) = DBDR1("FLG385")
                g有無f3(86) = DBDR1("FLG386")
                g有無f3(87) = DBDR1("FLG387")
                g有無f3(88) = DBDR1("FLG388")
                g有無f3(89) = DBDR1("FLG389")
                g有無f3(90) = DBDR1("FLG390")
                g有無f3(91) = DBDR1("FLG391")
                g有無f3(92) = DBDR1("FLG392")
                g有無f3(93) = DBDR1("FLG393")
                g有無f3(94) = DBDR1("FLG394")
                g有無f3(95) = DBDR1("FLG395")
                g有無f3(96) = DBDR1("FLG396")
                g有無f3(97) = DBDR1("FLG397")
                g有無f3(98) = DBDR1("FLG398")
                g有無f3(99) = DBDR1("FLG399")

                '****************有無Set*************************************************
                '前期高齢一般 34
                If g有無f2(29) = 1 Then
                    有無Y070221F.Text = "有"
                    有無Y070221F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070221F.Text = "無"
                    有無Y070221F.ForeColor = Drawing.Color.Red
                End If
                ' Each pair of labels reads two adjacent slots. The label ending in F takes the
                ' lower slot and the plain label takes the next one. Only a value of exactly 1
                ' shows 有 in blue; 0 or any other value shows 無 in red. For example, with
                ' g有無f2(29) = 1 and g有無f2(30) = 0, 有無Y070221F shows a blue 有 and 有無Y070221 shows a
                ' red 無.
                If g有無f2(30) = 1 Then
                    有無Y070221.Text = "有"
                    有無Y070221.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070221.Text = "無"
                    有無Y070221.ForeColor = Drawing.Color.Red
                End If

                '県後期広域連合一般医療負担区分該当者区分表 35
                If g有無f2(31) = 1 Then
                    有無Y070222F.Text = "有"
                    有無Y070222F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070222F.Text = "無"
                    有無Y070222F.ForeColor = Drawing.Color.Red
                End If
                ' This pair reads g有無f2 slots 31 and 32, which come from columns FLG231 and
                ' FLG232.
                If g有無f2(32) = 1 Then
                    有無Y070222.Text = "有"
                    有無Y070222.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070222.Text = "無"
                    有無Y070222.ForeColor = Drawing.Color.Red
                End If

                '県後期広域連合一般入院長期福祉現物給付対象者一覧表 36
                If g有無f2(55) = 1 Then
                    有無Y070223F.Text = "有"
                    有無Y070223F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070223F.Text = "無"
                    有無Y070223F.ForeColor = Drawing.Color.Red
                End If
                ' The slots skip ahead here: this pair reads g有無f2 slots 55 and 56, from columns
                ' FLG255 and FLG256.
                If g有無f2(56) = 1 Then
                    有無Y070223.Text = "有"
                    有無Y070223.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070223.Text = "無"
                    有無Y070223.ForeColor = Drawing.Color.Red
                End If

                '高額区分認定者一覧表 37
                If g有無f2(71) = 1 Then
                    有無Y070224F.Text = "有"
                    有無Y070224F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070224F.Text = "無"
                    有無Y070224F.ForeColor = Drawing.Color.Red
                End If
                ' This pair reads g有無f2 slots 71 and 72, from columns FLG271 and FLG272.
                If g有無f2(72) = 1 Then
                    有無Y070224.Text = "有"
                    有無Y070224.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070224.Text = "無"
                    有無Y070224.ForeColor = Drawing.Color.Red
                End If

                '特定疾病区分該当者一覧表 38
                If g有無f2(84) = 1 Then
                    有無Y070225F.Text = "有"
                    有無Y070225F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070225F.Text = "無"
                    有無Y070225F.ForeColor = Drawing.Color.Red
                End If
                ' This is the last pair driven by g有無f2: slots 84 and 85, from columns FLG284 and
                ' FLG285.
                If g有無f2(85) = 1 Then
                    有無Y070225.Text = "有"
                    有無Y070225.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070225.Text = "無"
                    有無Y070225.ForeColor = Drawing.Color.Red
                End If

                '特別療養費一覧表 26
                If g有無f3(6) = 1 Then
                    有無Y070226F.Text = "有"
                    有無Y070226F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070226F.Text = "無"
                    有無Y070226F.ForeColor = Drawing.Color.Red
                End If
                ' From here on the pairs read g有無f3 instead of g有無f2. This one uses slots 6 and 7,
                ' from columns FLG306 and FLG307.
                If g有無f3(7) = 1 Then
                    有無Y070226.Text = "有"
                    有無Y070226.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070226.Text = "無"
                    有無Y070226.ForeColor = Drawing.Color.Red
                End If

                '高額療養費支給申請書 27
                If g有無f3(30) = 1 Then
                    有無Y070227F.Text = "有"
                    有無Y070227F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070227F.Text = "無"
                    有無Y070227F.ForeColor = Drawing.Color.Red
                End If
                ' This pair reads g有無f3 slots 30 and 31. The next three pairs continue with
                ' consecutive slots 32/33, 34/35 and then 65/66.
                If g有無f3(31) = 1 Then
                    有無Y070227.Text = "有"
                    有無Y070227.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070227.Text = "無"
                    有無Y070227.ForeColor = Drawing.Color.Red
                End If

                '高額療養費支給申請書一覧表 28
                If g有無f3(32) = 1 Then
                    有無Y070228F.Text = "有"
                    有無Y070228F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070228F.Text = "無"
                    有無Y070228F.ForeColor = Drawing.Color.Red
                End If
                ' This pair reads g有無f3 slots 32 and 33, from columns FLG332 and FLG333.
                If g有無f3(33) = 1 Then
                    有無Y070228.Text = "有"
                    有無Y070228.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070228.Text = "無"
                    有無Y070228.ForeColor = Drawing.Color.Red
                End If

                '修正高額療養費支給申請書 29
                If g有無f3(34) = 1 Then
                    有無Y070229F.Text = "有"
                    有無Y070229F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070229F.Text = "無"
                    有無Y070229F.ForeColor = Drawing.Color.Red
                End If
                ' This pair reads g有無f3 slots 34 and 35, from columns FLG334 and FLG335.
                If g有無f3(35) = 1 Then
                    有無Y070229.Text = "有"
                    有無Y070229.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070229.Text = "無"
                    有無Y070229.ForeColor = Drawing.Color.Red
                End If

                '高額療養費・特別療養費・保険外併用療養費支給申請書集計表 71
                If g有無f3(65) = 1 Then
                    有無Y07022AF.Text = "有"
                    有無Y07022AF.ForeColor = Drawing.Color.Blue
                Else
                    有無Y07022AF.Text = "無"
                    有無Y07022AF.ForeColor = Drawing.Color.Red
                End If
                ' This is the final pair: g有無f3 slots 65 and 66, from columns FLG365 and FLG366.
                ' Like the other plain-named labels, 有無Y07022A uses the higher slot of its pair.
                If g有無f3(66) = 1 Then
                    有無Y07022A.Text = "有"
                    有無Y07022A.ForeColor = Drawing.Color.Blue
                Else
                    有無Y07022A.Text = "無"
                    有無Y07022A.ForeColor = Drawing.Color.Red
                End If

            Else
                '前期高齢一般
                有無Y070221F.Text = ""
                有無Y070221F.ForeColor = Drawing.Color.Red
                有無Y070221.Text = ""
                有無Y070221.ForeColor = Drawing.Color.Red

                '県後期広域連合一般医療負担区分該当者区分表
                有無Y070222F.Text = ""
                有無Y070222F.ForeColor = Drawing.Color.Red
                有無Y070222.Text = ""
                有無Y070222.ForeColor = Drawing.Color.Red

                '県後期広域連合一般入院長期福祉現物給付対象者一覧表
                有無Y070223F.Text = ""
                有無Y070223F.ForeColor = Drawing.Color.Red
                有無Y070223.Text = ""
                有無Y070223.ForeColor = Drawing.Color.Red

                '高額区分認定者一覧表
                有無Y070224F.Text = ""
                有無Y070224F.ForeColor = Drawing.Color.Red
                有無Y070224.Text = ""
                有無Y070224.ForeColor = Drawing.Color.Red

                '特定疾病区分該当者一覧表
                有無Y070225F.Text = ""
                有無Y070225F.ForeColor = Drawing.Color.Red
                有無Y070225.Text = ""
                有無Y070225.ForeColor = Drawing.Color.Red

                '特別療養費一覧表
                有無Y070226F.Text = ""
                有無Y070226F.ForeColor = Drawing.Color.Red
                有無Y070226.Text = ""
                有無Y070226.ForeColor = Drawing.Color.Red

                '高額療養費支給申請書
                有無Y070227F.Text = ""
                有無Y070227F.ForeColor = Drawing.Color.Red
                有無Y070227.Text = ""
                有無Y070227.ForeColor = Drawing.Color.Red

                '高額療養費支給申請書一覧表
                有無Y070228F.Text = ""
                有無Y070228F.ForeColor = Drawing.Color.Red
                有無Y070228.Text = ""
                有無Y070228.ForeColor = Drawing.Color.Red

                '修正高額療養費支給申請書
                有無Y070229F.Text = ""
                有無Y070229F.ForeColor = Drawing.Color.Red
                有無Y070229.Text = ""
                有無Y070229.ForeColor = Drawing.Color.Red

                '高額療養費・特別療養費・保険外併用療養費支給申請書集計表
                有無Y07022AF.Text = ""
                有無Y07022AF.ForeColor = Drawing.Color.Red
                有無Y07022A.Text = ""
                有無Y07022A.ForeColor = Drawing.Color.Red


            End If
            ' These two calls run only when no exception occurred earlier in the Try. The Finally
            ' block below runs in every case.
            Call DB.Disconnect()
            DBDR1.Dispose()
        Catch ex As Exception
            ' The exception text is shown under the title 有無Set. At that point the arrays may be
            ' partly filled, and the labels may still hold values from before this call.
            JMsgBox("有無Set", ex.Message)
            ' Leaving the method here still runs the Finally block, so DB is disposed before the
            ' method returns.
            Exit Sub
        Finally
            ' This runs on every exit from the Try, whether it succeeded or failed, so the
            ' database wrapper is released in both cases.
            DB.Dispose()
        End Try
    End Sub
#End Region

End Class
