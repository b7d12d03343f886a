' Runs the consistency check for the record selected on this page, shows the outcome in marker
' boxes beside the inputs, and builds the query that reads that record. Data_Check gives the
' page's key values to a ClsCheck, empties every marker box, has ClsCheck rebuild its work tables
' and its check list, then asks about each code in HJERR and writes CHK or ERR into the boxes tied
' to that code. Focus goes to the first input picked by the checks that pick one, the page
' parameters are saved in session, and an error print window is opened. Sql_Select_Set returns the
' select text over JISY0912, filtered on the same year and code values that Data_Check passes to
' ClsCheck.
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls

Partial Public Class J08021画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns True only when every step, up to opening the print window, finished without an
    ''' exception. Any exception is shown through JMsgBox and leaves the result False. In both cases
    ''' the ClsCheck object is closed in the Finally block.
    ''' </summary>
    Private Function Data_Check() As Boolean
        ' The function name is set to False first, so the Exit Function in the Catch block returns
        ' False without having to assign the result again.
        Data_Check = False
        Dim cCHK As New ClsCheck
        ' Open is called before the Try, so the Close in the Finally block only runs once Open has
        ' returned.
        cCHK.Open()
        ' The checker gets the same three values that Sql_Select_Set puts in its where clause,
        ' plus gﾈﾝｹﾞﾂ and gdiv. They must be set before J08021CHK runs below, because that call is
        ' what the later Exist lookups depend on.
        cCHK.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        cCHK.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        cCHK.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        cCHK.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        cCHK.gdiv = gdiv

        Try
            ' Every marker is emptied first because the checks below only ever write CHK or ERR
            ' and never clear a box. Without this, a marker left by an earlier check on this page
            ' would still show after a clean run.
            J0001MK.Text = ""
            J0011MK.Text = ""    '教諭（実数）
            J0012MK.Text = ""    '　１号
            J0013MK.Text = ""    '　２号
            J0017MK.Text = ""  '　臨採等
            J0021MK.Text = ""  '養護教諭（実数）
            J0022MK.Text = ""  '　１号
            J0023MK.Text = ""  '　２号
            J0025MK.Text = ""  '　準校長・教頭（実数）
            J0026MK.Text = ""  '　校長
            J0027MK.Text = ""  '　教頭
            J0028MK.Text = ""  '　教諭等
            J0029MK.Text = ""  '　養護教諭
            J0031MK.Text = ""  '事務職員（実数）
            J0032MK.Text = ""  '　１号
            J0033MK.Text = ""  '　２号
            J0037MK.Text = ""  '　臨採等
            J0041MK.Text = ""  '実習助手（実数）
            J0042MK.Text = ""  '　１号
            J0043MK.Text = ""  '　２号
            J0045MK.Text = ""  '　実習助手（兼校務）
            J0046MK.Text = ""  '　実習助手
            J0047MK.Text = ""  '　寮母
            J0048MK.Text = ""  '　技能員等
            J0049MK.Text = ""  '　学校技師
            J0051MK.Text = ""  '柔道（1人）
            J0052MK.Text = ""  '　１号
            J0053MK.Text = ""  '　２号
            J0057MK.Text = ""  '　臨採等
            J0071MK.Text = ""  '自己研鑽
            J0072MK.Text = ""  '　１号
            J0073MK.Text = ""  '　２号
            J0081MK.Text = ""  '系列校長・教頭の準校長・教頭の免許資格別内訳（個人）
            J0082MK.Text = ""    '　資格区分
            J0083MK.Text = ""    '　１号
            J0085MK.Text = ""    '　２号
            J0086MK.Text = ""    '　臨時免許
            J0088MK.Text = ""    '　特別非常勤講師
            J0089MK.Text = ""    '　非常勤講師
            J0091MK.Text = ""  '　教諭等
            J0092MK.Text = ""    '　資格区分
            J0093MK.Text = ""    '　１号
            J0101MK.Text = ""    '　２号
            J0102MK.Text = ""    '　３号
            J0103MK.Text = ""    '　臨時免許
            J0105MK.Text = ""    '　特別非常勤講師
            J0106MK.Text = ""    '　非常勤講師
            J0108MK.Text = ""  '　養護教諭
            J0109MK.Text = ""    '　臨時免許
            J0111MK.Text = ""  '事務職員（個人）
            J0112MK.Text = ""  '　１号
            J0113MK.Text = ""  '　臨採等
            J0131MK.Text = ""  '柔道（1人）
            J0132MK.Text = ""  '　１号
            J0133MK.Text = ""  '　２号
            J0137MK.Text = ""  '　臨採等
            J0141MK.Text = ""  '自己研鑽
            J0142MK.Text = ""  '　１号
            J0143MK.Text = ""  '　２号
            J0147MK.Text = ""  '　臨採等
            J0161MK.Text = ""  '事務職員（1人）
            J0162MK.Text = ""  '　１号
            J0163MK.Text = ""  '　２号
            J0167MK.Text = ""  '　臨採等
            J0171MK.Text = ""  '自己研鑽
            J0172MK.Text = ""  '　１号
            J0173MK.Text = ""  '　２号
            J0177MK.Text = ""  '　臨採等
            J0191MK.Text = ""  'IYF
            J0192MK.Text = ""  'IYK
            ' JFocused keeps the first box that gets picked. Each later "If JFocused Is Nothing"
            ' leaves an earlier choice in place, so the order of the checks below decides where
            ' focus lands. For example, if both EJ82127 and EJ82159 are found, J0031 gets focus
            ' because its check comes first.
            Dim JFocused As TextBox = Nothing
            'ワークテーブル削除
            cCHK.HJERR削()
            cCHK.HJERRW削()
            '整合性ワークテーブル（年度指定）
            cCHK.J08021CHK(0)
            ''チェックリスト作成
            cCHK.HJERR作(65)
            ' Each Exist call passes an error code together with the HJERR table, its ERRCD column
            ' and a filter on the 正誤 column. The result is compared to True. The first ten review
            ' (△) checks mark a section's first-row box and can also choose the focus target.
            If cCHK.Exist(1, "EJ82125", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0011MK.Text = "CHK"
                If JFocused Is Nothing Then JFocused = J0011
            End If
            If cCHK.Exist(1, "EJ82127", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0031MK.Text = "CHK"
                If JFocused Is Nothing Then JFocused = J0031
            End If
            If cCHK.Exist(1, "EJ82129", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0051MK.Text = "CHK"
                If JFocused Is Nothing Then JFocused = J0051
            End If
            If cCHK.Exist(1, "EJ82144", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0071MK.Text = "CHK"
                If JFocused Is Nothing Then JFocused = J0071
            End If
            If cCHK.Exist(1, "EJ82146", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0091MK.Text = "CHK"
                If JFocused Is Nothing Then JFocused = J0091
            End If
            If cCHK.Exist(1, "EJ82148", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0111MK.Text = "CHK"
                If JFocused Is Nothing Then JFocused = J0111
            End If
            If cCHK.Exist(1, "EJ82155", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0131MK.Text = "CHK"
                If JFocused Is Nothing Then JFocused = J0131
            End If
            If cCHK.Exist(1, "EJ82156", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0141MK.Text = "CHK"
                If JFocused Is Nothing Then JFocused = J0141
            End If
            If cCHK.Exist(1, "EJ82157", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0161MK.Text = "CHK"
                If JFocused Is Nothing Then JFocused = J0161
            End If
            If cCHK.Exist(1, "EJ82158", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0171MK.Text = "CHK"
                If JFocused Is Nothing Then JFocused = J0171
            End If
            ' From here, review codes mark lower-row boxes in each section and never move focus. A
            ' box may already hold CHK from a check above, and writing CHK again changes nothing.
            If cCHK.Exist(1, "EJ82120", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0013MK.Text = "CHK"
            End If
            If cCHK.Exist(1, "EJ82121", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0023MK.Text = "CHK"
            End If
            If cCHK.Exist(1, "EJ82122", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0033MK.Text = "CHK"
            End If
            If cCHK.Exist(1, "EJ82123", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0043MK.Text = "CHK"
            End If
            If cCHK.Exist(1, "EJ82124", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0053MK.Text = "CHK"
            End If
            If cCHK.Exist(1, "EJ82126", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0021MK.Text = "CHK"
            End If
            If cCHK.Exist(1, "EJ82128", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0041MK.Text = "CHK"
            End If
            If cCHK.Exist(1, "EJ82151", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0133MK.Text = "CHK"
            End If
            If cCHK.Exist(1, "EJ82152", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0143MK.Text = "CHK"
            End If
            If cCHK.Exist(1, "EJ82153", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0163MK.Text = "CHK"
            End If
            If cCHK.Exist(1, "EJ82154", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0173MK.Text = "CHK"
            End If
            If cCHK.Exist(1, "EJ82145", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0081MK.Text = "CHK"
            End If
            If cCHK.Exist(1, "EJ82147", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0101MK.Text = "CHK"
            End If

            ' The error (×) checks start here. EJ82101 marks only J0001MK and does not choose a
            ' focus target.
            If cCHK.Exist(1, "EJ82101", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0001MK.Text = "ERR"
            End If
            ' One error code marks the same row in several sections at once: J0012MK, J0022MK and
            ' so on through J0172MK. Focus moves to J0012 only if none of the review checks above
            ' picked a box.
            If cCHK.Exist(1, "EJ82159", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0012MK.Text = "ERR"
                J0022MK.Text = "ERR"
                J0032MK.Text = "ERR"
                J0042MK.Text = "ERR"
                J0052MK.Text = "ERR"
                J0162MK.Text = "ERR"
                J0172MK.Text = "ERR"
                If JFocused Is Nothing Then JFocused = J0012
            End If
            ' EJ82160 marks nine boxes across the sections. If nothing earlier set JFocused, J0017
            ' becomes the focus target.
            If cCHK.Exist(1, "EJ82160", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0017MK.Text = "ERR"
                J0027MK.Text = "ERR"
                J0037MK.Text = "ERR"
                J0047MK.Text = "ERR"
                J0057MK.Text = "ERR"
                J0137MK.Text = "ERR"
                J0147MK.Text = "ERR"
                J0167MK.Text = "ERR"
                J0177MK.Text = "ERR"
                If JFocused Is Nothing Then JFocused = J0017
            End If
            ' EJ82161 marks five boxes, from J0072MK to J0112MK. J0072 gets focus only if no
            ' earlier check claimed it.
            If cCHK.Exist(1, "EJ82161", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0072MK.Text = "ERR"
                J0082MK.Text = "ERR"
                J0092MK.Text = "ERR"
                J0102MK.Text = "ERR"
                J0112MK.Text = "ERR"
                If JFocused Is Nothing Then JFocused = J0072
            End If
            ' EJ82162 marks J0132MK and J0142MK. The review checks EJ82168 and EJ82169 below only
            ' write CHK into these two boxes when they are still empty.
            If cCHK.Exist(1, "EJ82162", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0132MK.Text = "ERR"
                J0142MK.Text = "ERR"
                If JFocused Is Nothing Then JFocused = J0132
            End If

            ' These review checks run after the error block above. A marker already set to ERR
            ' there, such as J0012MK, keeps ERR when the matching review code is also present.
            If cCHK.Exist(1, "EJ82163", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' Up to this point J0011MK can only be empty or CHK, so setting it without a guard
                ' cannot overwrite an ERR. The same holds for J0021MK, J0031MK, J0041MK, J0051MK,
                ' J0131MK, J0141MK, J0161MK and J0171MK in the checks below.
                J0011MK.Text = "CHK"
                If J0012MK.Text = "" Then J0012MK.Text = "CHK"
                If JFocused Is Nothing Then JFocused = J0012
            End If
            If cCHK.Exist(1, "EJ82164", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' EJ82164 and EJ82166 mark their boxes but do not choose a focus target, unlike
                ' the other checks in this group.
                J0021MK.Text = "CHK"
                If J0022MK.Text = "" Then J0022MK.Text = "CHK"
            End If
            If cCHK.Exist(1, "EJ82165", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0031MK.Text = "CHK"
                If J0032MK.Text = "" Then J0032MK.Text = "CHK"
                If JFocused Is Nothing Then JFocused = J0032
            End If
            If cCHK.Exist(1, "EJ82166", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0041MK.Text = "CHK"
                If J0042MK.Text = "" Then J0042MK.Text = "CHK"
            End If
            If cCHK.Exist(1, "EJ82167", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0051MK.Text = "CHK"
                If J0052MK.Text = "" Then J0052MK.Text = "CHK"
                If JFocused Is Nothing Then JFocused = J0052
            End If
            If cCHK.Exist(1, "EJ82168", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0131MK.Text = "CHK"
                If J0132MK.Text = "" Then J0132MK.Text = "CHK"
                If JFocused Is Nothing Then JFocused = J0132
            End If
            If cCHK.Exist(1, "EJ82169", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0141MK.Text = "CHK"
                If J0142MK.Text = "" Then J0142MK.Text = "CHK"
                If JFocused Is Nothing Then JFocused = J0142
            End If
            If cCHK.Exist(1, "EJ82170", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0161MK.Text = "CHK"
                If J0162MK.Text = "" Then J0162MK.Text = "CHK"
                If JFocused Is Nothing Then JFocused = J0162
            End If
            If cCHK.Exist(1, "EJ82171", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0171MK.Text = "CHK"
                If J0172MK.Text = "" Then J0172MK.Text = "CHK"
                If JFocused Is Nothing Then JFocused = J0172
            End If


            ' This final error block runs after all CHK writes and only ever writes ERR, so ERR
            ' wins. For example, J0021MK may hold CHK from EJ82126 or EJ82164, and if EJ82102 is
            ' also found it ends up as ERR. No assignment anywhere in the method turns an ERR back
            ' into CHK. None of these checks move focus.
            If cCHK.Exist(1, "EJ82102", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0021MK.Text = "ERR"
            End If
            If cCHK.Exist(1, "EJ82103", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0022MK.Text = "ERR"
            End If
            If cCHK.Exist(1, "EJ82104", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0023MK.Text = "ERR"
            End If
            If cCHK.Exist(1, "EJ82106", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0025MK.Text = "ERR"
            End If
            If cCHK.Exist(1, "EJ82107", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0026MK.Text = "ERR"
            End If
            If cCHK.Exist(1, "EJ82108", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0027MK.Text = "ERR"
            End If
            If cCHK.Exist(1, "EJ82109", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0028MK.Text = "ERR"
            End If
            If cCHK.Exist(1, "EJ82110", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0029MK.Text = "ERR"
            End If
            If cCHK.Exist(1, "EJ82111", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0041MK.Text = "ERR"
            End If
            If cCHK.Exist(1, "EJ82112", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0042MK.Text = "ERR"
            End If
            If cCHK.Exist(1, "EJ82113", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0043MK.Text = "ERR"
            End If
            If cCHK.Exist(1, "EJ82115", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0045MK.Text = "ERR"
            End If
            If cCHK.Exist(1, "EJ82116", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0046MK.Text = "ERR"
            End If
            If cCHK.Exist(1, "EJ82117", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0047MK.Text = "ERR"
            End If
            If cCHK.Exist(1, "EJ82118", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0048MK.Text = "ERR"
            End If
            If cCHK.Exist(1, "EJ82119", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0049MK.Text = "ERR"
            End If
            ' J0081MK and J0101MK may hold CHK from EJ82145 and EJ82147 above. EJ82130 and EJ82137
            ' replace that with ERR.
            If cCHK.Exist(1, "EJ82130", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0081MK.Text = "ERR"
            End If
            If cCHK.Exist(1, "EJ82131", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0082MK.Text = "ERR"
            End If
            If cCHK.Exist(1, "EJ82132", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0083MK.Text = "ERR"
            End If
            If cCHK.Exist(1, "EJ82133", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0085MK.Text = "ERR"
            End If
            If cCHK.Exist(1, "EJ82134", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0086MK.Text = "ERR"
            End If
            If cCHK.Exist(1, "EJ82135", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0088MK.Text = "ERR"
            End If
            If cCHK.Exist(1, "EJ82136", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0089MK.Text = "ERR"
            End If
            If cCHK.Exist(1, "EJ82137", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0101MK.Text = "ERR"
            End If
            If cCHK.Exist(1, "EJ82138", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0102MK.Text = "ERR"
            End If
            If cCHK.Exist(1, "EJ82139", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0103MK.Text = "ERR"
            End If
            If cCHK.Exist(1, "EJ82140", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0105MK.Text = "ERR"
            End If
            If cCHK.Exist(1, "EJ82141", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0106MK.Text = "ERR"
            End If
            If cCHK.Exist(1, "EJ82142", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0108MK.Text = "ERR"
            End If
            If cCHK.Exist(1, "EJ82143", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0109MK.Text = "ERR"
            End If
            ' J0191MK and J0192MK are only ever set here. They can show ERR but never CHK.
            If cCHK.Exist(1, "EJ82149", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0191MK.Text = "ERR"
            End If
            If cCHK.Exist(1, "EJ82150", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0192MK.Text = "ERR"
            End If

            ' Focus is set once, after every check has run. If no focusing check found its code,
            ' focus is left as it was.
            If Not JFocused Is Nothing Then JFocused.Focus()
            ' gikbn1 is set before pm is put into Session("Param"), so the object stored in
            ' session carries the value 2.
            pm.gikbn1 = 2
            Session("Param") = pm
            ' The print window opens whether or not any marker was set. It receives only the fixed
            ' query value P=ERR1 and the window title.
            Call Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            ' This line is reached only if nothing above threw an exception. Exit Function still
            ' runs the Finally block, so the checker is closed on success too.
            Data_Check = True
            Exit Function
        Catch ex As Exception
            ' The first argument names this method and the second is the exception text. The
            ' result stays at the False set at the start.
            JMsgBox("Data_Check", ex.Message)
            Exit Function
        Finally
            ' Close runs on both the success path and the exception path, because each of them
            ' leaves through this Finally block.
            cCHK.Close()
        End Try

    End Function

    ''' <summary>
    ''' Only builds and returns the SQL text and does not run it. The result is one select statement
    ''' that reads a single record's columns from JISY0912.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Sql_Select_Set = ""
        Sql_Select_Set = "select "
        ' Every column is given a tb1_ prefixed alias, so a reader of the result looks up fields
        ' such as tb1_J0011 instead of the bare column names.
        Sql_Select_Set = Sql_Select_Set & " tb1.NENDO as tb1_NENDO"
        Sql_Select_Set = Sql_Select_Set & ",tb1.TCD as tb1_TCD"
        Sql_Select_Set = Sql_Select_Set & ",tb1.HCD as tb1_HCD"
        ' The columns do not follow numeric order. This first run takes the columns ending in 1,
        ' 2, 5, 6 and 7 for each section, from J0011 through J0177.
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0011 as tb1_J0011"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0012 as tb1_J0012"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0015 as tb1_J0015"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0016 as tb1_J0016"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0017 as tb1_J0017"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0031 as tb1_J0031"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0032 as tb1_J0032"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0035 as tb1_J0035"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0036 as tb1_J0036"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0037 as tb1_J0037"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0051 as tb1_J0051"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0052 as tb1_J0052"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0055 as tb1_J0055"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0056 as tb1_J0056"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0057 as tb1_J0057"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0071 as tb1_J0071"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0072 as tb1_J0072"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0075 as tb1_J0075"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0076 as tb1_J0076"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0091 as tb1_J0091"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0092 as tb1_J0092"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0095 as tb1_J0095"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0096 as tb1_J0096"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0111 as tb1_J0111"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0112 as tb1_J0112"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0115 as tb1_J0115"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0116 as tb1_J0116"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0131 as tb1_J0131"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0132 as tb1_J0132"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0135 as tb1_J0135"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0136 as tb1_J0136"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0137 as tb1_J0137"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0141 as tb1_J0141"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0142 as tb1_J0142"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0145 as tb1_J0145"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0146 as tb1_J0146"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0147 as tb1_J0147"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0161 as tb1_J0161"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0162 as tb1_J0162"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0165 as tb1_J0165"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0166 as tb1_J0166"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0167 as tb1_J0167"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0171 as tb1_J0171"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0172 as tb1_J0172"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0175 as tb1_J0175"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0176 as tb1_J0176"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0177 as tb1_J0177"
        ' The list starts again at J0001 and continues with the remaining columns of each section,
        ' ending with J0191 to J0193.
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0001 as tb1_J0001"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0013 as tb1_J0013"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0018 as tb1_J0018"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0019 as tb1_J0019"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0021 as tb1_J0021"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0022 as tb1_J0022"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0023 as tb1_J0023"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0025 as tb1_J0025"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0026 as tb1_J0026"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0027 as tb1_J0027"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0028 as tb1_J0028"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0029 as tb1_J0029"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0033 as tb1_J0033"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0038 as tb1_J0038"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0039 as tb1_J0039"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0041 as tb1_J0041"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0042 as tb1_J0042"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0043 as tb1_J0043"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0045 as tb1_J0045"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0046 as tb1_J0046"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0047 as tb1_J0047"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0048 as tb1_J0048"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0049 as tb1_J0049"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0053 as tb1_J0053"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0058 as tb1_J0058"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0059 as tb1_J0059"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0061 as tb1_J0061"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0062 as tb1_J0062"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0073 as tb1_J0073"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0078 as tb1_J0078"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0079 as tb1_J0079"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0081 as tb1_J0081"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0082 as tb1_J0082"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0083 as tb1_J0083"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0085 as tb1_J0085"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0086 as tb1_J0086"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0088 as tb1_J0088"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0089 as tb1_J0089"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0093 as tb1_J0093"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0098 as tb1_J0098"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0099 as tb1_J0099"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0101 as tb1_J0101"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0102 as tb1_J0102"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0103 as tb1_J0103"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0105 as tb1_J0105"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0106 as tb1_J0106"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0108 as tb1_J0108"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0109 as tb1_J0109"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0113 as tb1_J0113"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0118 as tb1_J0118"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0119 as tb1_J0119"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0121 as tb1_J0121"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0122 as tb1_J0122"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0133 as tb1_J0133"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0138 as tb1_J0138"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0139 as tb1_J0139"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0143 as tb1_J0143"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0148 as tb1_J0148"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0149 as tb1_J0149"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0151 as tb1_J0151"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0152 as tb1_J0152"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0163 as tb1_J0163"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0168 as tb1_J0168"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0169 as tb1_J0169"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0173 as tb1_J0173"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0178 as tb1_J0178"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0179 as tb1_J0179"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0181 as tb1_J0181"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0182 as tb1_J0182"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0191 as tb1_J0191"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0192 as tb1_J0192"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0193 as tb1_J0193"
        ' UPDCHK is read along with the data columns, so it comes back with every row.
        Sql_Select_Set = Sql_Select_Set & ",tb1.UPDCHK as tb1_UPDCHK"
        Sql_Select_Set = Sql_Select_Set & " from JISY0912 as tb1"
        ' gﾈﾝﾄﾞ is placed inside single quotes, while the two codes are placed bare through
        ' ToString, so they must render as plain numbers. BETWEEN includes both ends: an HCD of
        ' 300 or 887 can match, but 299 or 888 returns no rows whatever the other values are.
        Sql_Select_Set = Sql_Select_Set & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and  tb1.HCD between 300 and 887"
        ' The trailing semicolon ends the statement, so anything appended to this text later would
        ' start a new statement.
        Sql_Select_Set = Sql_Select_Set & ";"

    End Function

End Class
