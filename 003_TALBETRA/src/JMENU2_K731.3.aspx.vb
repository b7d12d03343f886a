' Refreshes a stored table of presence flags and shows selected flags on this page as 有 in blue or
' 無 in red. Prs_有無Set first asks jan.JAN更新 to update the table. It then reads back the one row of
' 実績有無表 whose key matches the shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. Its three
' banks of 99 flag columns are copied into the shared arrays g有無f1, g有無f2 and g有無f3, and twenty
' labels are then set from ten pairs of those entries. The update runs before the read so the
' labels show the refreshed row, and failures are reported through JMsgBox instead of being raised
' to the caller.
Imports System.Data.Odbc

Partial Public Class JMENU2_K731
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Fills the shared flag arrays and the twenty 有無 labels for the current key. Callers read
    ''' g有無f1..f3 afterwards, so the arrays are part of its result as well as the labels.
    ''' </summary>
    Private Sub Prs_有無Set()

        ' Starts as Nothing. It is assigned only after the connection opens and the query runs.
        Dim d As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        ' Opened and closed within this call; the Finally block disposes it on every path that
        ' reaches the Try.
        Dim odbc As New OdbcDbIf


        '実績有無情報更新
        If jan.JAN更新(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887) = False Then
            'エラー
            JMsgBox("実績有無ファイル", "更新に失敗しました。")
            ' Leaving here skips the array reset and the label updates as well as the query. Both
            ' then keep whatever an earlier call left in them.
            Exit Sub
        End If

        ' The query is built only after a successful update, so it reads the row the update has
        ' just written.
        strSQL = "Select"                           'SQL文
        strSQL = strSQL & " *"
        strSQL = strSQL & " From 実績有無表"
        ' NENDO is compared as a quoted string literal, while TCD and HCD are appended unquoted
        ' and must format as plain numbers. For example, with 5 and 120 in the shared codes, the
        ' tail reads "And TCD =5 And HCD =120;".
        strSQL = strSQL & " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL & "   And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        strSQL = strSQL & "   And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        strSQL = strSQL & ";"

        ' Clears all three arrays from index 0 to 99 before the query. When no row matches or the
        ' query fails, every flag therefore reads 0 rather than a value from the previous key.
        ' Index 0 is cleared here but never loaded from the row, so it stays 0.
        For i As Integer = 0 To 99
            g有無f1(i) = 0
            g有無f2(i) = 0
            g有無f3(i) = 0
        Next


        ' Any exception from the connection, the query or a column lookup goes to the Catch block
        ' below. Labels not yet set by then keep their earlier text.
        Try

            ' Opens the connection with fixed arguments. Connecting is the first step inside the
            ' Try, so a failed connect is reported through the message box like any other error.
            odbc.Connect("kokuho", "kokuho", "kokuho", -1)

            ' Returns an open reader over the result. It is read at most once below.
            d = odbc.ExecuteSql2(strSQL, -1)

            ' When no row matches, the Else branch blanks all twenty labels and colours them red,
            ' and the arrays stay at 0 from the reset above.
            If d.HasRows Then

                ' Advances to the first matching row only. If several rows share the same NENDO,
                ' TCD and HCD, the later ones are ignored.
                d.Read()

                ' Bank 1 maps column FLGnn to g有無f1(nn), with nn running from 01 to 99. No label
                ' on this page reads this bank, but it is loaded for other code that uses the
                ' shared array.
                g有無f1(1) = d("FLG01")
                g有無f1(2) = d("FLG02")
                g有無f1(3) = d("FLG03")
                g有無f1(4) = d("FLG04")
                g有無f1(5) = d("FLG05")
                g有無f1(6) = d("FLG06")
                g有無f1(7) = d("FLG07")
                g有無f1(8) = d("FLG08")
                g有無f1(9) = d("FLG09")
                g有無f1(10) = d("FLG10")
                g有無f1(11) = d("FLG11")
                g有無f1(12) = d("FLG12")
                g有無f1(13) = d("FLG13")
                g有無f1(14) = d("FLG14")
                g有無f1(15) = d("FLG15")
                g有無f1(16) = d("FLG16")
                g有無f1(17) = d("FLG17")
                g有無f1(18) = d("FLG18")
                g有無f1(19) = d("FLG19")
                g有無f1(20) = d("FLG20")
                g有無f1(21) = d("FLG21")
                g有無f1(22) = d("FLG22")
                g有無f1(23) = d("FLG23")
                g有無f1(24) = d("FLG24")
                g有無f1(25) = d("FLG25")
                g有無f1(26) = d("FLG26")
                g有無f1(27) = d("FLG27")
                g有無f1(28) = d("FLG28")
                g有無f1(29) = d("FLG29")
                g有無f1(30) = d("FLG30")
                g有無f1(31) = d("FLG31")
                g有無f1(32) = d("FLG32")
                g有無f1(33) = d("FLG33")
                g有無f1(34) = d("FLG34")
                g有無f1(35) = d("FLG35")
                g有無f1(36) = d("FLG36")
                g有無f1(37) = d("FLG37")
                g有無f1(38) = d("FLG38")
                g有無f1(39) = d("FLG39")
                g有無f1(40) = d("FLG40")
                g有無f1(41) = d("FLG41")
                g有無f1(42) = d("FLG42")
                g有無f1(43) = d("FLG43")
                g有無f1(44) = d("FLG44")
                g有無f1(45) = d("FLG45")
                g有無f1(46) = d("FLG46")
                g有無f1(47) = d("FLG47")
                g有無f1(48) = d("FLG48")
                g有無f1(49) = d("FLG49")
                g有無f1(50) = d("FLG50")
                g有無f1(51) = d("FLG51")
                g有無f1(52) = d("FLG52")
                g有無f1(53) = d("FLG53")
                g有無f1(54) = d("FLG54")
                g有無f1(55) = d("FLG55")
                g有無f1(56) = d("FLG56")
                g有無f1(57) = d("FLG57")
                g有無f1(58) = d("FLG58")
                g有無f1(59) = d("FLG59")
                g有無f1(60) = d("FLG60")
                g有無f1(61) = d("FLG61")
                g有無f1(62) = d("FLG62")
                g有無f1(63) = d("FLG63")
                g有無f1(64) = d("FLG64")
                g有無f1(65) = d("FLG65")
                g有無f1(66) = d("FLG66")
                g有無f1(67) = d("FLG67")
                g有無f1(68) = d("FLG68")
                g有無f1(69) = d("FLG69")
                g有無f1(70) = d("FLG70")
                g有無f1(71) = d("FLG71")
                g有無f1(72) = d("FLG72")
                g有無f1(73) = d("FLG73")
                g有無f1(74) = d("FLG74")
                g有無f1(75) = d("FLG75")
                g有無f1(76) = d("FLG76")
                g有無f1(77) = d("FLG77")
                g有無f1(78) = d("FLG78")
                g有無f1(79) = d("FLG79")
                g有無f1(80) = d("FLG80")
                g有無f1(81) = d("FLG81")
                g有無f1(82) = d("FLG82")
                g有無f1(83) = d("FLG83")
                g有無f1(84) = d("FLG84")
                g有無f1(85) = d("FLG85")
                g有無f1(86) = d("FLG86")
                g有無f1(87) = d("FLG87")
                g有無f1(88) = d("FLG88")
                g有無f1(89) = d("FLG89")
                g有無f1(90) = d("FLG90")
                g有無f1(91) = d("FLG91")
                g有無f1(92) = d("FLG92")
                g有無f1(93) = d("FLG93")
                g有無f1(94) = d("FLG94")
                g有無f1(95) = d("FLG95")
                g有無f1(96) = d("FLG96")
                g有無f1(97) = d("FLG97")
                g有無f1(98) = d("FLG98")
                ' An exception on any column stops the copy here. Entries already filled keep
                ' their new values, and the rest stay at 0.
                g有無f1(99) = d("FLG99")

                ' Bank 2 maps column FLG2nn to g有無f2(nn). For example, FLG233 lands in g有無f2(33),
                ' which drives 有無Y070311F below.
                g有無f2(1) = d("FLG201")
                g有無f2(2) = d("FLG202")
                g有無f2(3) = d("FLG203")
                g有無f2(4) = d("FLG204")
                g有無f2(5) = d("FLG205")
                g有無f2(6) = d("FLG206")
                g有無f2(7) = d("FLG207")
                g有無f2(8) = d("FLG208")
                g有無f2(9) = d("FLG209")
                g有無f2(10) = d("FLG210")
                g有無f2(11) = d("FLG211")
                g有無f2(12) = d("FLG212")
                g有無f2(13) = d("FLG213")
                g有無f2(14) = d("FLG214")
                g有無f2(15) = d("FLG215")
                g有無f2(16) = d("FLG216")
                g有無f2(17) = d("FLG217")
                g有無f2(18) = d("FLG218")
                g有無f2(19) = d("FLG219")
                g有無f2(20) = d("FLG220")
                g有無f2(21) = d("FLG221")
                g有無f2(22) = d("FLG222")
                g有無f2(23) = d("FLG223")
                g有無f2(24) = d("FLG224")
                g有無f2(25) = d("FLG225")
                g有無f2(26) = d("FLG226")
                g有無f2(27) = d("FLG227")
                g有無f2(28) = d("FLG228")
                g有無f2(29) = d("FLG229")
                g有無f2(30) = d("FLG230")
                g有無f2(31) = d("FLG231")
                g有無f2(32) = d("FLG232")
                g有無f2(33) = d("FLG233")
                g有無f2(34) = d("FLG234")
                g有無f2(35) = d("FLG235")
                g有無f2(36) = d("FLG236")
                g有無f2(37) = d("FLG237")
                g有無f2(38) = d("FLG238")
                g有無f2(39) = d("FLG239")
                g有無f2(40) = d("FLG240")
                g有無f2(41) = d("FLG241")
                g有無f2(42) = d("FLG242")
                g有無f2(43) = d("FLG243")
                g有無f2(44) = d("FLG244")
                g有無f2(45) = d("FLG245")
                g有無f2(46) = d("FLG246")
                g有無f2(47) = d("FLG247")
                g有無f2(48) = d("FLG248")
                g有無f2(49) = d("FLG249")
                g有無f2(50) = d("FLG250")
                g有無f2(51) = d("FLG251")
                g有無f2(52) = d("FLG252")
                g有無f2(53) = d("FLG253")
                g有無f2(54) = d("FLG254")
                g有無f2(55) = d("FLG255")
                g有無f2(56) = d("FLG256")
                g有無f2(57) = d("FLG257")
                g有無f2(58) = d("FLG258")
                g有無f2(59) = d("FLG259")
                g有無f2(60) = d("FLG260")
                g有無f2(61) = d("FLG261")
                g有無f2(62) = d("FLG262")
                g有無f2(63) = d("FLG263")
                g有無f2(64) = d("FLG264")
                g有無f2(65) = d("FLG265")
                g有無f2(66) = d("FLG266")
                g有無f2(67) = d("FLG267")
                g有無f2(68) = d("FLG268")
                g有無f2(69) = d("FLG269")
                g有無f2(70) = d("FLG270")
                g有無f2(71) = d("FLG271")
                g有無f2(72) = d("FLG272")
                g有無f2(73) = d("FLG273")
                g有無f2(74) = d("FLG274")
                g有無f2(75) = d("FLG275")
                g有無f2(76) = d("FLG276")
                g有無f2(77) = d("FLG277")
                g有無f2(78) = d("FLG278")
                g有無f2(79) = d("FLG279")
                g有無f2(80) = d("FLG280")
                g有無f2(81) = d("FLG281")
                g有無f2(82) = d("FLG282")
                g有無f2(83) = d("FLG283")
                g有無f2(84) = d("FLG284")
                g有無f2(85) = d("FLG285")
                g有無f2(86) = d("FLG286")
                g有無f2(87) = d("FLG287")
                g有無f2(88) = d("FLG288")
                g有無f2(89) = d("FLG289")
                g有無f2(90) = d("FLG290")
                g有無f2(91) = d("FLG291")
                g有無f2(92) = d("FLG292")
                g有無f2(93) = d("FLG293")
                g有無f2(94) = d("FLG294")
                g有無f2(95) = d("FLG295")
                g有無f2(96) = d("FLG296")
                g有無f2(97) = d("FLG297")
                g有無f2(98) = d("FLG298")
                g有無f2(99) = d("FLG299")

                ' Bank 3 maps column FLG3nn to g有無f3(nn). For example, FLG308 lands in g有無f3(8),
                ' which drives 有無Y070316F below.
                g有無f3(1) = d("FLG301")
                g有無f3(2) = d("FLG302")
                g有無f3(3) = d("FLG303")
                g有無f3(4) = d("FLG304")
                g有無f3(5) = d("FLG305")
                g有無f3(6) = d("FLG306")
                g有無f3(7) = d("FLG307")
                g有無f3(8) = d("FLG308")
                g有無f3(9) = d("FLG309")
                g有無f3(10) = d("FLG310")
                g有無f3(11) = d("FLG311")
                g有無f3(12) = d("FLG312")
                g有無f3(13) = d("FLG313")
                g有無f3(14) = d("FLG314")
                g有無f3(15) = d("FLG315")
                g有無f3(16) = d("FLG316")
                g有無f3(17) = d("FLG317")
                g有無f3(18) = d("FLG318")
                g有無f3(19) = d("FLG319")
                g有無f3(20) = d("FLG320")
                g有無f3(21) = d("FLG321")
                g有無f3(22) = d("FLG322")
                g有無f3(23) = d("FLG323")
                g有無f3(24) = d("FLG324")
                g有無f3(25) = d("FLG325")
                g有無f3(26) = d("FLG326")
                g有無f3(27) = d("FLG327")
                g有無f3(28) = d("FLG328")
                g有無f3(29) = d("FLG329")
                g有無f3(30) = d("FLG330")
                g有無f3(31) = d("FLG331")
                g有無f3(32) = d("FLG332")
                g有無f3(33) = d("FLG333")
                g有無f3(34) = d("FLG334")
                g有無f3(35) = d("FLG335")
                g有無f3(36) = d("FLG336")
                g有無f3(37) = d("FLG337")
                g有無f3(38) = d("FLG338")
                g有無f3(39) = d("FLG339")
                g有無f3(40) = d("FLG340")
                g有無f3(41) = d("FLG341")
                g有無f3(42) = d("FLG342")
                g有無f3(43) = d("FLG343")
                g有無f3(44) = d("FLG344")
                g有無f3(45) = d("FLG345")
                g有無f3(46) = d("FLG346")
                g有無f3(47) = d("FLG347")
                g有無f3(48) = d("FLG348")
                g有無f3(49) = d("FLG349")
                g有無f3(50) = d("FLG350")
                g有無f3(51) = d("FLG351")
                g有無f3(52) = d("FLG352")
                g有無f3(53) = d("FLG353")
                g有無f3(54) = d("FLG354")
                g有無f3(55) = d("FLG355")
                g有無f3(56) = d("FLG356")
                g有無f3(57) = d("FLG357")
                g有無f3(58) = d("FLG358")
                g有無f3(59) = d("FLG359")
                g有無f3(60) = d("FLG360")
                g有無f3(61) = d("FLG361")
                g有無f3(62) = d("FLG362")
                g有無f3(63) = d("FLG363")
                g有無f3(64) = d("FLG364")
                g有無f3(65) = d("FLG365")
                g有無f3(66) = d("FLG366")
                g有無f3(67) = d("FLG367")
                g有無f3(68) = d("FLG368")
                g有無f3(69) = d("FLG369")
                g有無f3(70) = d("FLG370")
                g有無f3(71) = d("FLG371")
                g有無f3(72) = d("FLG372")
                g有無f3(73) = d("FLG373")
                g有無f3(74) = d("FLG374")
                g有無f3(75) = d("FLG375")
                g有無f3(76) = d("FLG376")
                g有無f3(77) = d("FLG377")
                g有無f3(78) = d("FLG378")
                g有無f3(79) = d("FLG379")
                g有無f3(80) = d("FLG380")
                g有無f3(81) = d("FLG381")
                g有無f3(82) = d("FLG382")
                g有無f3(83) = d("FLG383")
                g有無f3(84) = d("FLG384")
                g有無f3(85) = d("FLG385")
                g有無f3(86) = d("FLG386")
                g有無f3(87) = d("FLG387")
                g有無f3(88) = d("FLG388")
                g有無f3(89) = d("FLG389")
                g有無f3(90) = d("FLG390")
                g有無f3(91) = d("FLG391")
                g有無f3(92) = d("FLG392")
                g有無f3(93) = d("FLG393")
                g有無f3(94) = d("FLG394")
                g有無f3(95) = d("FLG395")
                g有無f3(96) = d("FLG396")
                g有無f3(97) = d("FLG397")
                g有無f3(98) = d("FLG398")
                g有無f3(99) = d("FLG399")


                ' Each label pair follows one rule: the label ending in F takes flag n and its
                ' partner takes flag n+1. Only a value equal to 1 shows 有 in blue; 0 or any other
                ' value shows 無 in red. For example, with g有無f2(33)=1 and g有無f2(34)=0, 有無Y070311F
                ' shows a blue 有 and 有無Y070311 shows a red 無.
                If g有無f2(33) = 1 Then
                    有無Y070311F.Text = "有"
                    有無Y070311F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070311F.Text = "無"
                    有無Y070311F.ForeColor = Drawing.Color.Red
                End If

                If g有無f2(34) = 1 Then
                    有無Y070311.Text = "有"
                    有無Y070311.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070311.Text = "無"
                    有無Y070311.ForeColor = Drawing.Color.Red
                End If

                If g有無f2(35) = 1 Then
                    有無Y070312F.Text = "有"
                    有無Y070312F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070312F.Text = "無"
                    有無Y070312F.ForeColor = Drawing.Color.Red
                End If

                If g有無f2(36) = 1 Then
                    有無Y070312.Text = "有"
                    有無Y070312.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070312.Text = "無"
                    有無Y070312.ForeColor = Drawing.Color.Red
                End If

                ' The pairs in this bank are not contiguous: indices 33–36, 57–58, 73–74 and 86–87
                ' are used. When a label is added or moved, its index must match the intended
                ' FLG2nn column.
                If g有無f2(57) = 1 Then
                    有無Y070313F.Text = "有"
                    有無Y070313F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070313F.Text = "無"
                    有無Y070313F.ForeColor = Drawing.Color.Red
                End If

                If g有無f2(58) = 1 Then
                    有無Y070313.Text = "有"
                    有無Y070313.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070313.Text = "無"
                    有無Y070313.ForeColor = Drawing.Color.Red
                End If

                If g有無f2(73) = 1 Then
                    有無Y070314F.Text = "有"
                    有無Y070314F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070314F.Text = "無"
                    有無Y070314F.ForeColor = Drawing.Color.Red
                End If

                If g有無f2(74) = 1 Then
                    有無Y070314.Text = "有"
                    有無Y070314.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070314.Text = "無"
                    有無Y070314.ForeColor = Drawing.Color.Red
                End If

                If g有無f2(86) = 1 Then
                    有無Y070315F.Text = "有"
                    有無Y070315F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070315F.Text = "無"
                    有無Y070315F.ForeColor = Drawing.Color.Red
                End If

                If g有無f2(87) = 1 Then
                    有無Y070315.Text = "有"
                    有無Y070315.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070315.Text = "無"
                    有無Y070315.ForeColor = Drawing.Color.Red
                End If

                ' From here on the labels read bank 3, at indices 8–9, 36–41 and 67–68. Label
                ' 有無Y070316F therefore reflects column FLG308, not FLG208.
                If g有無f3(8) = 1 Then
                    有無Y070316F.Text = "有"
                    有無Y070316F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070316F.Text = "無"
                    有無Y070316F.ForeColor = Drawing.Color.Red
                End If

                If g有無f3(9) = 1 Then
                    有無Y070316.Text = "有"
                    有無Y070316.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070316.Text = "無"
                    有無Y070316.ForeColor = Drawing.Color.Red
                End If

                If g有無f3(36) = 1 Then
                    有無Y070317F.Text = "有"
                    有無Y070317F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070317F.Text = "無"
                    有無Y070317F.ForeColor = Drawing.Color.Red
                End If

                If g有無f3(37) = 1 Then
                    有無Y070317.Text = "有"
                    有無Y070317.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070317.Text = "無"
                    有無Y070317.ForeColor = Drawing.Color.Red
                End If

                If g有無f3(38) = 1 Then
                    有無Y070318F.Text = "有"
                    有無Y070318F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070318F.Text = "無"
                    有無Y070318F.ForeColor = Drawing.Color.Red
                End If

                If g有無f3(39) = 1 Then
                    有無Y070318.Text = "有"
                    有無Y070318.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070318.Text = "無"
                    有無Y070318.ForeColor = Drawing.Color.Red
                End If

                If g有無f3(40) = 1 Then
                    有無Y070319F.Text = "有"
                    有無Y070319F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070319F.Text = "無"
                    有無Y070319F.ForeColor = Drawing.Color.Red
                End If

                If g有無f3(41) = 1 Then
                    有無Y070319.Text = "有"
                    有無Y070319.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070319.Text = "無"
                    有無Y070319.ForeColor = Drawing.Color.Red
                End If

                If g有無f3(67) = 1 Then
                    有無Y07031AF.Text = "有"
                    有無Y07031AF.ForeColor = Drawing.Color.Blue
                Else
                    有無Y07031AF.Text = "無"
                    有無Y07031AF.ForeColor = Drawing.Color.Red
                End If

                ' The last pair uses the suffix A after 有無Y070319. It reads flags 67 and 68 of
                ' bank 3, which come from columns FLG367 and FLG368.
                If g有無f3(68) = 1 Then
                    有無Y07031A.Text = "有"
                    有無Y07031A.ForeColor = Drawing.Color.Blue
                Else
                    有無Y07031A.Text = "無"
                    有無Y07031A.ForeColor = Drawing.Color.Red
                End If


            Else
                有無Y070311F.Text = ""
                有無Y070311F.ForeColor = Drawing.Color.Red
                有無Y070311.Text = ""
                有無Y070311.ForeColor = Drawing.Color.Red
                有無Y070312F.Text = ""
                有無Y070312F.ForeColor = Drawing.Color.Red
                有無Y070312.Text = ""
                有無Y070312.ForeColor = Drawing.Color.Red
                有無Y070313F.Text = ""
                有無Y070313F.ForeColor = Drawing.Color.Red
                有無Y070313.Text = ""
                有無Y070313.ForeColor = Drawing.Color.Red
                有無Y070314F.Text = ""
                有無Y070314F.ForeColor = Drawing.Color.Red
                有無Y070314.Text = ""
                有無Y070314.ForeColor = Drawing.Color.Red
                有無Y070315F.Text = ""
                有無Y070315F.ForeColor = Drawing.Color.Red
                有無Y070315.Text = ""
                有無Y070315.ForeColor = Drawing.Color.Red
                有無Y070316F.Text = ""
                有無Y070316F.ForeColor = Drawing.Color.Red
                有無Y070316.Text = ""
                有無Y070316.ForeColor = Drawing.Color.Red
                有無Y070317F.Text = ""
                有無Y070317F.ForeColor = Drawing.Color.Red
                有無Y070317.Text = ""
                有無Y070317.ForeColor = Drawing.Color.Red
                有無Y070318F.Text = ""
                有無Y070318F.ForeColor = Drawing.Color.Red
                有無Y070318.Text = ""
                有無Y070318.ForeColor = Drawing.Color.Red
                有無Y070319F.Text = ""
                有無Y070319F.ForeColor = Drawing.Color.Red
                有無Y070319.Text = ""
                有無Y070319.ForeColor = Drawing.Color.Red
                有無Y07031AF.Text = ""
                有無Y07031AF.ForeColor = Drawing.Color.Red
                有無Y07031A.Text = ""
                有無Y07031A.ForeColor = Drawing.Color.Red
            End If

            ' Reached only when no exception was raised above. On the error path the reader is not
            ' disposed here, and only the Finally block's Dispose runs on the connection object.
            odbc.Disconnect()
            d.Dispose()

        Catch ex As Exception
            ' Shows the exception text with a fixed title and does not rethrow. The caller cannot
            ' tell from this method whether the arrays and labels were refreshed.
            JMsgBox("有無Set", ex.Message)
        Finally
            ' Runs after both the normal path and the Catch. On the normal path Dispose follows
            ' the explicit Disconnect, so the connection object is released either way.
            odbc.Dispose()

        End Try

    End Sub

End Class
