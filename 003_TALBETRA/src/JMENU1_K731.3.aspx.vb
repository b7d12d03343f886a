' Fills the page's flag labels from one row of the 実績有無表 table, found by the year, prefecture code
' and insurer code held in shared g-prefixed fields. Prs_有無Set first calls jan.JAN更新 with those
' keys and stops if it returns False. Only then does it zero the three shared arrays g有無f1, g有無f2
' and g有無f3, query the table, and copy columns FLG01–FLG99, FLG201–FLG299 and FLG301–FLG399 into
' slots 1–99 of those arrays. Ten chosen slot pairs of g有無f2 and g有無f3 then drive twenty labels,
' each showing 有 in blue or 無 in red. Exceptions raised inside the Try end in a JMsgBox message
' rather than reaching the caller.
Option Explicit On
Option Strict On

Imports System.Data.Odbc
Imports System.Web.UI.WebControls
Imports System
Imports System.Drawing.Color
Imports Microsoft.Reporting.WebForms

Partial Public Class JMENU1_K731
    Inherits System.Web.UI.Page


    '' <summary>
    '' 有無Set
    '' </summary>
    '' <remarks></remarks>
    Private Sub Prs_有無Set()

        ' Starts as Nothing so the variable has a value before the Try; it only receives a reader
        ' once ExecuteSql2 returns inside the Try.
        Dim myReader As OdbcDataReader = Nothing
        Dim myCmd As OdbcCommand
        Dim mySql As String = ""
        Dim Ctlcls As Object
        Dim i As Integer
        ' A fresh OdbcDbIf is created on every call, and the Finally block below disposes it
        ' however the Try ends, so each call owns and releases its own instance.
        Dim cDbB As New OdbcDbIf()

        '実績有無Read
        If Not jan.JAN更新(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887) Then
            ' Runs when jan.JAN更新 returns False for the current year, prefecture and insurer keys,
            ' telling the user that the 実績有無 update failed.
            JMsgBox("実績有無ファイル", "更新に失敗しました。")
            ' This exit comes before the reset loop, so the three flag arrays keep whatever values
            ' an earlier call left in them, and no label on the page is touched.
            Exit Sub
        End If
        'SELECT実行()
        mySql = "Select"
        ' The statement is built by plain concatenation in the order SELECT, FROM, WHERE, then a
        ' closing semicolon; each fragment before the semicolon starts with a space so that the
        ' keywords never run together.
        mySql = mySql & " *"
        mySql = mySql & " From 実績有無表"
        '条件
        mySql = mySql & " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
        ' NENDO above is wrapped in single quotes and is compared as text, while TCD and HCD are
        ' appended without quotes and compared as numbers; with codes 13 and 5, for example, the
        ' tail of the query reads "And TCD =13   And HCD =5;".
        mySql = mySql & "   And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        mySql = mySql & "   And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        mySql = mySql & ";"

        ' Zeroes slots 0 through 99 of all three shared arrays, so each must be declared with an
        ' upper bound of at least 99; this loop sits outside the Try, so an out-of-range error
        ' here would reach the caller instead of JMsgBox.
        For i = 0 To 99
            ' Slot 0 is cleared here but never loaded from the table, so it stays 0 after every
            ' successful read.
            g有無f1(i) = 0
            g有無f2(i) = 0
            g有無f3(i) = 0
        Next
        ' Everything from connecting through painting the labels is guarded; any exception, such
        ' as a failed connection or a flag column that cannot convert, is reported with JMsgBox
        ' under the heading 有無Set.
        Try
            ' Connect runs first so that ExecuteSql2 on the next line has a connection to run
            ' against.
            cDbB.Connect("kokuho", "kokuho", "<password>", -1)
            ' This reader is the only source for the flags; when it has no rows, the Else branch
            ' below blanks the labels and the arrays stay at the zeros just set.
            myReader = cDbB.ExecuteSql2(mySql, -1)
            If (myReader.HasRows) Then
                ' Read is called once, so only the first row counts even if several rows share the
                ' same year, prefecture and insurer codes.
                myReader.Read()
                ' Each CInt converts one column into its slot: FLG01 goes to g有無f1(1) and FLG99 to
                ' g有無f1(99). CInt throws on a DBNull column, which jumps to the Catch with the
                ' arrays partly filled and every label still showing its previous text.
                g有無f1(1) = CInt(myReader.Item("FLG01"))
                g有無f1(2) = CInt(myReader.Item("FLG02"))
                g有無f1(3) = CInt(myReader.Item("FLG03"))
                g有無f1(4) = CInt(myReader.Item("FLG04"))
                g有無f1(5) = CInt(myReader.Item("FLG05"))
                g有無f1(6) = CInt(myReader.Item("FLG06"))
                g有無f1(7) = CInt(myReader.Item("FLG07"))
                g有無f1(8) = CInt(myReader.Item("FLG08"))
                g有無f1(9) = CInt(myReader.Item("FLG09"))
                g有無f1(10) = CInt(myReader.Item("FLG10"))
                g有無f1(11) = CInt(myReader.Item("FLG11"))
                g有無f1(12) = CInt(myReader.Item("FLG12"))
                g有無f1(13) = CInt(myReader.Item("FLG13"))
                g有無f1(14) = CInt(myReader.Item("FLG14"))
                g有無f1(15) = CInt(myReader.Item("FLG15"))
                g有無f1(16) = CInt(myReader.Item("FLG16"))
                g有無f1(17) = CInt(myReader.Item("FLG17"))
                g有無f1(18) = CInt(myReader.Item("FLG18"))
                g有無f1(19) = CInt(myReader.Item("FLG19"))
                g有無f1(20) = CInt(myReader.Item("FLG20"))
                g有無f1(21) = CInt(myReader.Item("FLG21"))
                g有無f1(22) = CInt(myReader.Item("FLG22"))
                g有無f1(23) = CInt(myReader.Item("FLG23"))
                g有無f1(24) = CInt(myReader.Item("FLG24"))
                g有無f1(25) = CInt(myReader.Item("FLG25"))
                g有無f1(26) = CInt(myReader.Item("FLG26"))
                g有無f1(27) = CInt(myReader.Item("FLG27"))
                g有無f1(28) = CInt(myReader.Item("FLG28"))
                g有無f1(29) = CInt(myReader.Item("FLG29"))
                g有無f1(30) = CInt(myReader.Item("FLG30"))
                g有無f1(31) = CInt(myReader.Item("FLG31"))
                g有無f1(32) = CInt(myReader.Item("FLG32"))
                g有無f1(33) = CInt(myReader.Item("FLG33"))
                g有無f1(34) = CInt(myReader.Item("FLG34"))
                g有無f1(35) = CInt(myReader.Item("FLG35"))
                g有無f1(36) = CInt(myReader.Item("FLG36"))
                g有無f1(37) = CInt(myReader.Item("FLG37"))
                g有無f1(38) = CInt(myReader.Item("FLG38"))
                g有無f1(39) = CInt(myReader.Item("FLG39"))
                g有無f1(40) = CInt(myReader.Item("FLG40"))
                g有無f1(41) = CInt(myReader.Item("FLG41"))
                g有無f1(42) = CInt(myReader.Item("FLG42"))
                g有無f1(43) = CInt(myReader.Item("FLG43"))
                g有無f1(44) = CInt(myReader.Item("FLG44"))
                g有無f1(45) = CInt(myReader.Item("FLG45"))
                g有無f1(46) = CInt(myReader.Item("FLG46"))
                g有無f1(47) = CInt(myReader.Item("FLG47"))
                ' g有無f1 is loaded in full, but none of the label tests below read any of its
                ' slots.
                g有無f1(48) = CInt(myReader.Item("FLG48"))
                g有無f1(49) = CInt(myReader.Item("FLG49"))
                g有無f1(50) = CInt(myReader.Item("FLG50"))
                g有無f1(51) = CInt(myReader.Item("FLG51"))
                g有無f1(52) = CInt(myReader.Item("FLG52"))
                g有無f1(53) = CInt(myReader.Item("FLG53"))
                g有無f1(54) = CInt(myReader.Item("FLG54"))
                g有無f1(55) = CInt(myReader.Item("FLG55"))
                g有無f1(56) = CInt(myReader.Item("FLG56"))
                g有無f1(57) = CInt(myReader.Item("FLG57"))
                g有無f1(58) = CInt(myReader.Item("FLG58"))
                g有無f1(59) = CInt(myReader.Item("FLG59"))
                g有無f1(60) = CInt(myReader.Item("FLG60"))
                g有無f1(61) = CInt(myReader.Item("FLG61"))
                g有無f1(62) = CInt(myReader.Item("FLG62"))
                g有無f1(63) = CInt(myReader.Item("FLG63"))
                g有無f1(64) = CInt(myReader.Item("FLG64"))
                g有無f1(65) = CInt(myReader.Item("FLG65"))
                g有無f1(66) = CInt(myReader.Item("FLG66"))
                g有無f1(67) = CInt(myReader.Item("FLG67"))
                g有無f1(68) = CInt(myReader.Item("FLG68"))
                g有無f1(69) = CInt(myReader.Item("FLG69"))
                g有無f1(70) = CInt(myReader.Item("FLG70"))
                g有無f1(71) = CInt(myReader.Item("FLG71"))
                g有無f1(72) = CInt(myReader.Item("FLG72"))
                g有無f1(73) = CInt(myReader.Item("FLG73"))
                g有無f1(74) = CInt(myReader.Item("FLG74"))
                g有無f1(75) = CInt(myReader.Item("FLG75"))
                g有無f1(76) = CInt(myReader.Item("FLG76"))
                g有無f1(77) = CInt(myReader.Item("FLG77"))
                g有無f1(78) = CInt(myReader.Item("FLG78"))
                g有無f1(79) = CInt(myReader.Item("FLG79"))
                g有無f1(80) = CInt(myReader.Item("FLG80"))
                g有無f1(81) = CInt(myReader.Item("FLG81"))
                g有無f1(82) = CInt(myReader.Item("FLG82"))
                g有無f1(83) = CInt(myReader.Item("FLG83"))
                g有無f1(84) = CInt(myReader.Item("FLG84"))
                g有無f1(85) = CInt(myReader.Item("FLG85"))
                g有無f1(86) = CInt(myReader.Item("FLG86"))
                g有無f1(87) = CInt(myReader.Item("FLG87"))
                g有無f1(88) = CInt(myReader.Item("FLG88"))
                g有無f1(89) = CInt(myReader.Item("FLG89"))
                g有無f1(90) = CInt(myReader.Item("FLG90"))
                g有無f1(91) = CInt(myReader.Item("FLG91"))
                g有無f1(92) = CInt(myReader.Item("FLG92"))
                g有無f1(93) = CInt(myReader.Item("FLG93"))
                g有無f1(94) = CInt(myReader.Item("FLG94"))
                g有無f1(95) = CInt(myReader.Item("FLG95"))
                g有無f1(96) = CInt(myReader.Item("FLG96"))
                g有無f1(97) = CInt(myReader.Item("FLG97"))
                g有無f1(98) = CInt(myReader.Item("FLG98"))
                ' FLG99 is the last column of the first block, so slot 99 is the highest entry
                ' loaded into each array.
                g有無f1(99) = CInt(myReader.Item("FLG99"))
                ' The second block maps FLG2nn to g有無f2(nn); for example, FLG233 lands in slot 33,
                ' which is the slot the first label test reads.
                g有無f2(1) = CInt(myReader.Item("FLG201"))
                g有無f2(2) = CInt(myReader.Item("FLG202"))
                g有無f2(3) = CInt(myReader.Item("FLG203"))
                g有無f2(4) = CInt(myReader.Item("FLG204"))
                g有無f2(5) = CInt(myReader.Item("FLG205"))
                g有無f2(6) = CInt(myReader.Item("FLG206"))
                g有無f2(7) = CInt(myReader.Item("FLG207"))
                g有無f2(8) = CInt(myReader.Item("FLG208"))
                g有無f2(9) = CInt(myReader.Item("FLG209"))
                g有無f2(10) = CInt(myReader.Item("FLG210"))
                g有無f2(11) = CInt(myReader.Item("FLG211"))
                g有無f2(12) = CInt(myReader.Item("FLG212"))
                g有無f2(13) = CInt(myReader.Item("FLG213"))
                g有無f2(14) = CInt(myReader.Item("FLG214"))
                g有無f2(15) = CInt(myReader.Item("FLG215"))
                g有無f2(16) = CInt(myReader.Item("FLG216"))
                g有無f2(17) = CInt(myReader.Item("FLG217"))
                g有無f2(18) = CInt(myReader.Item("FLG218"))
                g有無f2(19) = CInt(myReader.Item("FLG219"))
                g有無f2(20) = CInt(myReader.Item("FLG220"))
                g有無f2(21) = CInt(myReader.Item("FLG221"))
                g有無f2(22) = CInt(myReader.Item("FLG222"))
                g有無f2(23) = CInt(myReader.Item("FLG223"))
                g有無f2(24) = CInt(myReader.Item("FLG224"))
                g有無f2(25) = CInt(myReader.Item("FLG225"))
                g有無f2(26) = CInt(myReader.Item("FLG226"))
                g有無f2(27) = CInt(myReader.Item("FLG227"))
                g有無f2(28) = CInt(myReader.Item("FLG228"))
                g有無f2(29) = CInt(myReader.Item("FLG229"))
                g有無f2(30) = CInt(myReader.Item("FLG230"))
                g有無f2(31) = CInt(myReader.Item("FLG231"))
                g有無f2(32) = CInt(myReader.Item("FLG232"))
                g有無f2(33) = CInt(myReader.Item("FLG233"))
                g有無f2(34) = CInt(myReader.Item("FLG234"))
                g有無f2(35) = CInt(myReader.Item("FLG235"))
                g有無f2(36) = CInt(myReader.Item("FLG236"))
                g有無f2(37) = CInt(myReader.Item("FLG237"))
                g有無f2(38) = CInt(myReader.Item("FLG238"))
                g有無f2(39) = CInt(myReader.Item("FLG239"))
                g有無f2(40) = CInt(myReader.Item("FLG240"))
                g有無f2(41) = CInt(myReader.Item("FLG241"))
                g有無f2(42) = CInt(myReader.Item("FLG242"))
                g有無f2(43) = CInt(myReader.Item("FLG243"))
                g有無f2(44) = CInt(myReader.Item("FLG244"))
                g有無f2(45) = CInt(myReader.Item("FLG245"))
                g有無f2(46) = CInt(myReader.Item("FLG246"))
                g有無f2(47) = CInt(myReader.Item("FLG247"))
                g有無f2(48) = CInt(myReader.Item("FLG248"))
                ' Columns are looked up by name on every assignment, so renaming or dropping any
                ' FLG column in 実績有無表 makes its Item call throw and aborts the rest of the load.
                g有無f2(49) = CInt(myReader.Item("FLG249"))
                g有無f2(50) = CInt(myReader.Item("FLG250"))
                g有無f2(51) = CInt(myReader.Item("FLG251"))
                g有無f2(52) = CInt(myReader.Item("FLG252"))
                g有無f2(53) = CInt(myReader.Item("FLG253"))
                g有無f2(54) = CInt(myReader.Item("FLG254"))
                g有無f2(55) = CInt(myReader.Item("FLG255"))
                g有無f2(56) = CInt(myReader.Item("FLG256"))
                g有無f2(57) = CInt(myReader.Item("FLG257"))
                g有無f2(58) = CInt(myReader.Item("FLG258"))
                g有無f2(59) = CInt(myReader.Item("FLG259"))
                g有無f2(60) = CInt(myReader.Item("FLG260"))
                g有無f2(61) = CInt(myReader.Item("FLG261"))
                g有無f2(62) = CInt(myReader.Item("FLG262"))
                g有無f2(63) = CInt(myReader.Item("FLG263"))
                g有無f2(64) = CInt(myReader.Item("FLG264"))
                g有無f2(65) = CInt(myReader.Item("FLG265"))
                g有無f2(66) = CInt(myReader.Item("FLG266"))
                g有無f2(67) = CInt(myReader.Item("FLG267"))
                g有無f2(68) = CInt(myReader.Item("FLG268"))
                g有無f2(69) = CInt(myReader.Item("FLG269"))
                g有無f2(70) = CInt(myReader.Item("FLG270"))
                g有無f2(71) = CInt(myReader.Item("FLG271"))
                g有無f2(72) = CInt(myReader.Item("FLG272"))
                g有無f2(73) = CInt(myReader.Item("FLG273"))
                g有無f2(74) = CInt(myReader.Item("FLG274"))
                g有無f2(75) = CInt(myReader.Item("FLG275"))
                g有無f2(76) = CInt(myReader.Item("FLG276"))
                g有無f2(77) = CInt(myReader.Item("FLG277"))
                g有無f2(78) = CInt(myReader.Item("FLG278"))
                g有無f2(79) = CInt(myReader.Item("FLG279"))
                g有無f2(80) = CInt(myReader.Item("FLG280"))
                g有無f2(81) = CInt(myReader.Item("FLG281"))
                g有無f2(82) = CInt(myReader.Item("FLG282"))
                g有無f2(83) = CInt(myReader.Item("FLG283"))
                g有無f2(84) = CInt(myReader.Item("FLG284"))
                g有無f2(85) = CInt(myReader.Item("FLG285"))
                g有無f2(86) = CInt(myReader.Item("FLG286"))
                g有無f2(87) = CInt(myReader.Item("FLG287"))
                g有無f2(88) = CInt(myReader.Item("FLG288"))
                g有無f2(89) = CInt(myReader.Item("FLG289"))
                g有無f2(90) = CInt(myReader.Item("FLG290"))
                g有無f2(91) = CInt(myReader.Item("FLG291"))
                g有無f2(92) = CInt(myReader.Item("FLG292"))
                g有無f2(93) = CInt(myReader.Item("FLG293"))
                g有無f2(94) = CInt(myReader.Item("FLG294"))
                g有無f2(95) = CInt(myReader.Item("FLG295"))
                g有無f2(96) = CInt(myReader.Item("FLG296"))
                g有無f2(97) = CInt(myReader.Item("FLG297"))
                g有無f2(98) = CInt(myReader.Item("FLG298"))
                g有無f2(99) = CInt(myReader.Item("FLG299"))
                ' Likewise FLG3nn maps to g有無f3(nn); FLG308 lands in slot 8, the first slot of
                ' this array that a label uses.
                g有無f3(1) = CInt(myReader.Item("FLG301"))
                g有無f3(2) = CInt(myReader.Item("FLG302"))
                g有無f3(3) = CInt(myReader.Item("FLG303"))
                g有無f3(4) = CInt(myReader.Item("FLG304"))
                g有無f3(5) = CInt(myReader.Item("FLG305"))
                g有無f3(6) = CInt(myReader.Item("FLG306"))
                g有無f3(7) = CInt(myReader.Item("FLG307"))
                g有無f3(8) = CInt(myReader.Item("FLG308"))
                g有無f3(9) = CInt(myReader.Item("FLG309"))
                g有無f3(10) = CInt(myReader.Item("FLG310"))
                g有無f3(11) = CInt(myReader.Item("FLG311"))
                g有無f3(12) = CInt(myReader.Item("FLG312"))
                g有無f3(13) = CInt(myReader.Item("FLG313"))
                g有無f3(14) = CInt(myReader.Item("FLG314"))
                g有無f3(15) = CInt(myReader.Item("FLG315"))
                g有無f3(16) = CInt(myReader.Item("FLG316"))
                g有無f3(17) = CInt(myReader.Item("FLG317"))
                g有無f3(18) = CInt(myReader.Item("FLG318"))
                g有無f3(19) = CInt(myReader.Item("FLG319"))
                g有無f3(20) = CInt(myReader.Item("FLG320"))
                g有無f3(21) = CInt(myReader.Item("FLG321"))
                g有無f3(22) = CInt(myReader.Item("FLG322"))
                g有無f3(23) = CInt(myReader.Item("FLG323"))
                g有無f3(24) = CInt(myReader.Item("FLG324"))
                g有無f3(25) = CInt(myReader.Item("FLG325"))
                g有無f3(26) = CInt(myReader.Item("FLG326"))
                g有無f3(27) = CInt(myReader.Item("FLG327"))
                g有無f3(28) = CInt(myReader.Item("FLG328"))
                g有無f3(29) = CInt(myReader.Item("FLG329"))
                g有無f3(30) = CInt(myReader.Item("FLG330"))
                g有無f3(31) = CInt(myReader.Item("FLG331"))
                g有無f3(32) = CInt(myReader.Item("FLG332"))
                g有無f3(33) = CInt(myReader.Item("FLG333"))
                g有無f3(34) = CInt(myReader.Item("FLG334"))
                g有無f3(35) = CInt(myReader.Item("FLG335"))
                g有無f3(36) = CInt(myReader.Item("FLG336"))
                g有無f3(37) = CInt(myReader.Item("FLG337"))
                g有無f3(38) = CInt(myReader.Item("FLG338"))
                g有無f3(39) = CInt(myReader.Item("FLG339"))
                g有無f3(40) = CInt(myReader.Item("FLG340"))
                g有無f3(41) = CInt(myReader.Item("FLG341"))
                g有無f3(42) = CInt(myReader.Item("FLG342"))
                g有無f3(43) = CInt(myReader.Item("FLG343"))
                g有無f3(44) = CInt(myReader.Item("FLG344"))
                g有無f3(45) = CInt(myReader.Item("FLG345"))
                g有無f3(46) = CInt(myReader.Item("FLG346"))
                g有無f3(47) = CInt(myReader.Item("FLG347"))
                g有無f3(48) = CInt(myReader.Item("FLG348"))
                g有無f3(49) = CInt(myReader.Item("FLG349"))
                ' Because lookup is by column name, the order of columns in the table does not
                ' matter here; only the names must match.
                g有無f3(50) = CInt(myReader.Item("FLG350"))
                g有無f3(51) = CInt(myReader.Item("FLG351"))
                g有無f3(52) = CInt(myReader.Item("FLG352"))
                g有無f3(53) = CInt(myReader.Item("FLG353"))
                g有無f3(54) = CInt(myReader.Item("FLG354"))
                g有無f3(55) = CInt(myReader.Item("FLG355"))
                g有無f3(56) = CInt(myReader.Item("FLG356"))
                g有無f3(57) = CInt(myReader.Item("FLG357"))
                g有無f3(58) = CInt(myReader.Item("FLG358"))
                g有無f3(59) = CInt(myReader.Item("FLG359"))
                g有無f3(60) = CInt(myReader.Item("FLG360"))
                g有無f3(61) = CInt(myReader.Item("FLG361"))
                g有無f3(62) = CInt(myReader.Item("FLG362"))
                g有無f3(63) = CInt(myReader.Item("FLG363"))
                g有無f3(64) = CInt(myReader.Item("FLG364"))
                g有無f3(65) = CInt(myReader.Item("FLG365"))
                g有無f3(66) = CInt(myReader.Item("FLG366"))
                g有無f3(67) = CInt(myReader.Item("FLG367"))
                g有無f3(68) = CInt(myReader.Item("FLG368"))
                g有無f3(69) = CInt(myReader.Item("FLG369"))
                g有無f3(70) = CInt(myReader.Item("FLG370"))
                g有無f3(71) = CInt(myReader.Item("FLG371"))
                g有無f3(72) = CInt(myReader.Item("FLG372"))
                g有無f3(73) = CInt(myReader.Item("FLG373"))
                g有無f3(74) = CInt(myReader.Item("FLG374"))
                g有無f3(75) = CInt(myReader.Item("FLG375"))
                g有無f3(76) = CInt(myReader.Item("FLG376"))
                g有無f3(77) = CInt(myReader.Item("FLG377"))
                g有無f3(78) = CInt(myReader.Item("FLG378"))
                g有無f3(79) = CInt(myReader.Item("FLG379"))
                g有無f3(80) = CInt(myReader.Item("FLG380"))
                g有無f3(81) = CInt(myReader.Item("FLG381"))
                g有無f3(82) = CInt(myReader.Item("FLG382"))
                g有無f3(83) = CInt(myReader.Item("FLG383"))
                g有無f3(84) = CInt(myReader.Item("FLG384"))
                g有無f3(85) = CInt(myReader.Item("FLG385"))
                g有無f3(86) = CInt(myReader.Item("FLG386"))
                g有無f3(87) = CInt(myReader.Item("FLG387"))
                g有無f3(88) = CInt(myReader.Item("FLG388"))
                g有無f3(89) = CInt(myReader.Item("FLG389"))
                g有無f3(90) = CInt(myReader.Item("FLG390"))
                g有無f3(91) = CInt(myReader.Item("FLG391"))
                g有無f3(92) = CInt(myReader.Item("FLG392"))
                g有無f3(93) = CInt(myReader.Item("FLG393"))
                g有無f3(94) = CInt(myReader.Item("FLG394"))
                g有無f3(95) = CInt(myReader.Item("FLG395"))
                g有無f3(96) = CInt(myReader.Item("FLG396"))
                g有無f3(97) = CInt(myReader.Item("FLG397"))
                g有無f3(98) = CInt(myReader.Item("FLG398"))
                g有無f3(99) = CInt(myReader.Item("FLG399"))
                ' From here each label pair reads two adjacent slots: the F-suffixed label takes
                ' the lower slot and the plain label the next one, here g有無f2(33) and g有無f2(34).
                ' Only the exact value 1 shows 有 in blue; 0, 2 or any other number falls to 無 in
                ' red.
                If (g有無f2(33) = 1) Then
                    有無Y070311F.Text = "有"
                    有無Y070311F.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y070311F.Text = "無"
                    有無Y070311F.ForeColor = System.Drawing.Color.Red
                End If
                ' With FLG234 equal to 1 this label reads 有 in blue, and with 0 it reads 無 in red,
                ' regardless of what its F partner above shows.
                If (g有無f2(34) = 1) Then
                    有無Y070311.Text = "有"
                    有無Y070311.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y070311.Text = "無"
                    有無Y070311.ForeColor = System.Drawing.Color.Red
                End If
                ' Slots 35 and 36 feed the 12 pair; the 11 pair already used 33 and 34, so within
                ' this run each pair moves the slot on by two.
                If (g有無f2(35) = 1) Then
                    有無Y070312F.Text = "有"
                    有無Y070312F.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y070312F.Text = "無"
                    有無Y070312F.ForeColor = System.Drawing.Color.Red
                End If
                If (g有無f2(36) = 1) Then
                    有無Y070312.Text = "有"
                    有無Y070312.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y070312.Text = "無"
                    有無Y070312.ForeColor = System.Drawing.Color.Red
                End If
                ' The slots jump from 36 to 57 here; which slot feeds which label is fixed only by
                ' these tests, so moving a column means editing both the index and the label name.
                If (g有無f2(57) = 1) Then
                    有無Y070313F.Text = "有"
                    有無Y070313F.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y070313F.Text = "無"
                    有無Y070313F.ForeColor = System.Drawing.Color.Red
                End If
                If (g有無f2(58) = 1) Then
                    有無Y070313.Text = "有"
                    有無Y070313.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y070313.Text = "無"
                    有無Y070313.ForeColor = System.Drawing.Color.Red
                End If
                ' Pair 14 reads slots 73 and 74 of g有無f2, following the same rule of lower slot to
                ' the F label.
                If (g有無f2(73) = 1) Then
                    有無Y070314F.Text = "有"
                    有無Y070314F.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y070314F.Text = "無"
                    有無Y070314F.ForeColor = System.Drawing.Color.Red
                End If
                If (g有無f2(74) = 1) Then
                    有無Y070314.Text = "有"
                    有無Y070314.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y070314.Text = "無"
                    有無Y070314.ForeColor = System.Drawing.Color.Red
                End If
                ' Pair 15 reads slots 86 and 87, the last g有無f2 slots any label checks; all other
                ' g有無f2 values are loaded but not shown by this method.
                If (g有無f2(86) = 1) Then
                    有無Y070315F.Text = "有"
                    有無Y070315F.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y070315F.Text = "無"
                    有無Y070315F.ForeColor = System.Drawing.Color.Red
                End If
                If (g有無f2(87) = 1) Then
                    有無Y070315.Text = "有"
                    有無Y070315.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y070315.Text = "無"
                    有無Y070315.ForeColor = System.Drawing.Color.Red
                End If
                ' From pair 16 on, the source switches to g有無f3, starting at slot 8 (column
                ' FLG308) and slot 9 (FLG309).
                If (g有無f3(8) = 1) Then
                    有無Y070316F.Text = "有"
                    有無Y070316F.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y070316F.Text = "無"
                    有無Y070316F.ForeColor = System.Drawing.Color.Red
                End If
                If (g有無f3(9) = 1) Then
                    有無Y070316.Text = "有"
                    有無Y070316.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y070316.Text = "無"
                    有無Y070316.ForeColor = System.Drawing.Color.Red
                End If
                ' Pairs 17, 18 and 19 use the consecutive g有無f3 slots 36 through 41, two per pair
                ' in order.
                If (g有無f3(36) = 1) Then
                    有無Y070317F.Text = "有"
                    有無Y070317F.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y070317F.Text = "無"
                    有無Y070317F.ForeColor = System.Drawing.Color.Red
                End If
                If (g有無f3(37) = 1) Then
                    有無Y070317.Text = "有"
                    有無Y070317.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y070317.Text = "無"
                    有無Y070317.ForeColor = System.Drawing.Color.Red
                End If
                If (g有無f3(38) = 1) Then
                    有無Y070318F.Text = "有"
                    有無Y070318F.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y070318F.Text = "無"
                    有無Y070318F.ForeColor = System.Drawing.Color.Red
                End If
                If (g有無f3(39) = 1) Then
                    有無Y070318.Text = "有"
                    有無Y070318.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y070318.Text = "無"
                    有無Y070318.ForeColor = System.Drawing.Color.Red
                End If
                If (g有無f3(40) = 1) Then
                    有無Y070319F.Text = "有"
                    有無Y070319F.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y070319F.Text = "無"
                    有無Y070319F.ForeColor = System.Drawing.Color.Red
                End If
                If (g有無f3(41) = 1) Then
                    有無Y070319.Text = "有"
                    有無Y070319.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y070319.Text = "無"
                    有無Y070319.ForeColor = System.Drawing.Color.Red
                End If
                ' The tenth pair's labels end in A rather than a digit and read g有無f3 slots 67 and
                ' 68.
                If (g有無f3(67) = 1) Then
                    有無Y07031AF.Text = "有"
                    有無Y07031AF.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y07031AF.Text = "無"
                    有無Y07031AF.ForeColor = System.Drawing.Color.Red
                End If
                ' This plain A label is the last one set when a row exists; when no row matched,
                ' the Else branch that follows instead gives all twenty labels empty text in red,
                ' so the page shows neither 有 nor 無.
                If (g有無f3(68) = 1) Then
                    有無Y07031A.Text = "有"
                    有無Y07031A.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y07031A.Text = "無"
                    有無Y07031A.ForeColor = System.Drawing.Color.Red
                End If
            Else
                有無Y070311F.Text = ""
                有無Y070311F.ForeColor = System.Drawing.Color.Red
                有無Y070311.Text = ""
                有無Y070311.ForeColor = System.Drawing.Color.Red
                有無Y070312F.Text = ""
                有無Y070312F.ForeColor = System.Drawing.Color.Red
                有無Y070312.Text = ""
                有無Y070312.ForeColor = System.Drawing.Color.Red
                有無Y070313F.Text = ""
                有無Y070313F.ForeColor = System.Drawing.Color.Red
                有無Y070313.Text = ""
                有無Y070313.ForeColor = System.Drawing.Color.Red
                有無Y070314F.Text = ""
                有無Y070314F.ForeColor = System.Drawing.Color.Red
                有無Y070314.Text = ""
                有無Y070314.ForeColor = System.Drawing.Color.Red
                有無Y070315F.Text = ""
                有無Y070315F.ForeColor = System.Drawing.Color.Red
                有無Y070315.Text = ""
                有無Y070315.ForeColor = System.Drawing.Color.Red
                有無Y070316F.Text = ""
                有無Y070316F.ForeColor = System.Drawing.Color.Red
                有無Y070316.Text = ""
                有無Y070316.ForeColor = System.Drawing.Color.Red
                有無Y070317F.Text = ""
                有無Y070317F.ForeColor = System.Drawing.Color.Red
                有無Y070317.Text = ""
                有無Y070317.ForeColor = System.Drawing.Color.Red
                有無Y070318F.Text = ""
                有無Y070318F.ForeColor = System.Drawing.Color.Red
                有無Y070318.Text = ""
                有無Y070318.ForeColor = System.Drawing.Color.Red
                有無Y070319F.Text = ""
                有無Y070319F.ForeColor = System.Drawing.Color.Red
                有無Y070319.Text = ""
                有無Y070319.ForeColor = System.Drawing.Color.Red
                有無Y07031AF.Text = ""
                有無Y07031AF.ForeColor = System.Drawing.Color.Red
                有無Y07031A.Text = ""
                有無Y07031A.ForeColor = System.Drawing.Color.Red
            End If
            ' Reached from both the row and no-row branches. Disconnect and the reader's Dispose
            ' run only when nothing above threw; on an exception only the Finally's Dispose of
            ' cDbB runs.
            cDbB.Disconnect()
            myReader.Dispose()
        Catch ex As Exception
            ' ex.Message is shown with the 有無Set heading and the method then returns normally, so
            ' the caller gets no sign of whether the flags were loaded.
            JMsgBox("有無Set", ex.Message)
        Finally
            ' Runs after success or after any caught exception, releasing the OdbcDbIf instance
            ' created at the top of the method.
            cDbB.Dispose()
        End Try
    End Sub

End Class
