' Validates the data on this page and shows the result as short markers next to its fields, and
' builds the SELECT text for one record of JISY0932. Data_Check passes the page's key values to a
' ClsCheck and runs its check steps. It then asks MK about each error code in turn and writes
' "CHK" for a '△' hit or "ERR" for a '×' hit into the matching marker textbox. Focus moves to the
' first flagged field in check order, pm is stored in Session, and the error print page is
' requested. Sql_Select_Set only returns SQL text built from the same key values and never runs
' it.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class J07033画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns True only when every step inside the Try finishes. The work before the Try (creating
    ''' MK, Open and copying the keys) sits outside the handler, so an exception there goes straight
    ''' to the caller with no message box and no Close.
    ''' </summary>
    Private Function Data_Check() As Boolean
        ' This is the default result. If anything in the Try throws, the assignment of True at the
        ' end is skipped and the caller receives False.
        Data_Check = False
        ' MK is opened here and closed in the Finally block. Every Exist lookup below goes through
        ' this one instance, so the order of calls on it matters.
        Dim MK As New ClsCheck
        MK.Open()
        ' The key values must be copied onto MK before J07033CHK runs. The first three are the
        ' same gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gﾈﾝﾄﾞ that Sql_Select_Set puts into its WHERE
        ' clause.
        MK.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        MK.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        MK.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        MK.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        MK.gdiv = gdiv
        ' Holds the textbox that will receive focus. It stays Nothing until the first
        ' focus-setting hit, and each later hit leaves it alone through the "If foc Is Nothing"
        ' guard.
        Dim foc As TextBox = Nothing
        Try
            ' Every marker is reset before any lookup. TextBox text survives postbacks, so without
            ' this a "CHK" or "ERR" from an earlier run would stay visible after the data was
            ' corrected.
            J0001MK.Text = ""
            J0011MK.Text = ""
            J0012MK.Text = ""
            J0013MK.Text = ""

            J0021MK.Text = ""
            J0022MK.Text = ""
            J0023MK.Text = ""
            J0025MK.Text = ""
            J0026MK.Text = ""
            J0027MK.Text = ""
            J0028MK.Text = ""
            J0029MK.Text = ""

            J0031MK.Text = ""
            J0032MK.Text = ""
            J0033MK.Text = ""

            J0041MK.Text = ""
            J0042MK.Text = ""
            J0043MK.Text = ""
            J0045MK.Text = ""
            J0046MK.Text = ""
            J0047MK.Text = ""
            J0048MK.Text = ""
            J0049MK.Text = ""

            J0051MK.Text = ""
            J0052MK.Text = ""
            J0053MK.Text = ""

            J0071MK.Text = ""
            J0072MK.Text = ""
            J0073MK.Text = ""

            J0081MK.Text = ""
            J0082MK.Text = ""
            J0083MK.Text = ""
            J0085MK.Text = ""
            J0086MK.Text = ""
            J0088MK.Text = ""
            J0089MK.Text = ""

            J0091MK.Text = ""
            J0092MK.Text = ""
            J0093MK.Text = ""

            J0101MK.Text = ""
            J0102MK.Text = ""
            J0103MK.Text = ""
            J0105MK.Text = ""
            J0106MK.Text = ""
            J0108MK.Text = ""
            J0109MK.Text = ""

            J0111MK.Text = ""
            J0112MK.Text = ""
            J0113MK.Text = ""

            J0131MK.Text = ""
            J0132MK.Text = ""
            J0133MK.Text = ""

            J0141MK.Text = ""
            J0142MK.Text = ""
            J0143MK.Text = ""

            J0161MK.Text = ""
            J0162MK.Text = ""
            J0163MK.Text = ""

            J0171MK.Text = ""
            J0172MK.Text = ""
            J0173MK.Text = ""

            J0191MK.Text = ""
            J0192MK.Text = ""

            ' Starts the check run with focus unset, so only hits from this run can choose the
            ' focus target.
            foc = Nothing
            ' These four calls run in this fixed order before any Exist lookup. The lookups below
            ' therefore read whatever state this run leaves in MK, not the state of an earlier
            ' run.
            MK.HJERR削()
            MK.HJERRW削()
            MK.J07033CHK(0)
            MK.HJERR作(80)
            '正誤='△'データチェック
            If MK.Exist(1, "EJ73325", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0011MK.Text = "CHK"
                ' Focus follows the order of these checks, not the order of fields on screen. For
                ' example, if EJ73325 is absent but EJ73327 and EJ73367 are both present, foc
                ' becomes J0031, and J0012 is later skipped because foc is already set.
                If foc Is Nothing Then foc = J0011
            End If
            If MK.Exist(1, "EJ73327", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0031MK.Text = "CHK"
                If foc Is Nothing Then foc = J0031
            End If
            If MK.Exist(1, "EJ73329", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0051MK.Text = "CHK"
                If foc Is Nothing Then foc = J0051
            End If
            If MK.Exist(1, "EJ73344", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0071MK.Text = "CHK"
                If foc Is Nothing Then foc = J0071
            End If
            If MK.Exist(1, "EJ73346", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0091MK.Text = "CHK"
                If foc Is Nothing Then foc = J0091
            End If
            If MK.Exist(1, "EJ73348", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0111MK.Text = "CHK"
                If foc Is Nothing Then foc = J0111
            End If
            If MK.Exist(1, "EJ73355", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0131MK.Text = "CHK"
                If foc Is Nothing Then foc = J0131
            End If
            If MK.Exist(1, "EJ73356", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0141MK.Text = "CHK"
                If foc Is Nothing Then foc = J0141
            End If
            If MK.Exist(1, "EJ73357", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0161MK.Text = "CHK"
                If foc Is Nothing Then foc = J0161
            End If
            If MK.Exist(1, "EJ73358", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0171MK.Text = "CHK"
                If foc Is Nothing Then foc = J0171
            End If
            ' These '△' checks only set their marker. They never move focus, so a page whose only
            ' hits are in this block keeps the default focus.
            If MK.Exist(1, "EJ73320", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0013MK.Text = "CHK"
            End If
            If MK.Exist(1, "EJ73321", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0023MK.Text = "CHK"
            End If
            If MK.Exist(1, "EJ73322", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0033MK.Text = "CHK"
            End If
            If MK.Exist(1, "EJ73323", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0043MK.Text = "CHK"
            End If
            If MK.Exist(1, "EJ73324", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0053MK.Text = "CHK"
            End If
            If MK.Exist(1, "EJ73326", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0021MK.Text = "CHK"
            End If
            If MK.Exist(1, "EJ73328", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0041MK.Text = "CHK"
            End If
            If MK.Exist(1, "EJ73351", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0133MK.Text = "CHK"
            End If
            If MK.Exist(1, "EJ73352", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0143MK.Text = "CHK"
            End If
            If MK.Exist(1, "EJ73353", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0163MK.Text = "CHK"
            End If
            If MK.Exist(1, "EJ73354", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0173MK.Text = "CHK"
            End If
            If MK.Exist(1, "EJ73345", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0081MK.Text = "CHK"
            End If
            If MK.Exist(1, "EJ73347", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0101MK.Text = "CHK"
            End If



            ' Each code here marks two textboxes, and repeating "CHK" on one already marked does
            ' no harm. EJ73368 and EJ73370 set markers but leave focus unchanged, unlike their
            ' neighbours.
            If MK.Exist(1, "EJ73367", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0011MK.Text = "CHK"
                J0012MK.Text = "CHK"
                If foc Is Nothing Then foc = J0012
            End If
            If MK.Exist(1, "EJ73368", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0021MK.Text = "CHK"
                J0022MK.Text = "CHK"
            End If
            If MK.Exist(1, "EJ73369", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0031MK.Text = "CHK"
                J0032MK.Text = "CHK"
                If foc Is Nothing Then foc = J0032
            End If
            If MK.Exist(1, "EJ73370", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0041MK.Text = "CHK"
                J0042MK.Text = "CHK"
            End If
            If MK.Exist(1, "EJ73371", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0051MK.Text = "CHK"
                J0052MK.Text = "CHK"
                If foc Is Nothing Then foc = J0052
            End If
            If MK.Exist(1, "EJ73377", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0131MK.Text = "CHK"
                J0132MK.Text = "CHK"
                If foc Is Nothing Then foc = J0132
            End If
            If MK.Exist(1, "EJ73378", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0141MK.Text = "CHK"
                J0142MK.Text = "CHK"
                If foc Is Nothing Then foc = J0142
            End If
            If MK.Exist(1, "EJ73379", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0161MK.Text = "CHK"
                J0162MK.Text = "CHK"
                If foc Is Nothing Then foc = J0162
            End If
            If MK.Exist(1, "EJ73380", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0171MK.Text = "CHK"
                J0172MK.Text = "CHK"
                If foc Is Nothing Then foc = J0172
            End If
            '正誤='×'データチェック
            If MK.Exist(1, "EJ73301", "HJERR", "ERRCD", "正誤 = '×' ") Then
                ' The '×' checks run after all '△' checks, so on a shared marker "ERR" replaces
                ' "CHK". For example, J0021MK set to "CHK" by EJ73326 or EJ73368 ends as "ERR" if
                ' EJ73302 also exists. The same holds for J0023MK, J0041MK, J0043MK, J0081MK and
                ' J0101MK.
                J0001MK.Text = "ERR"
            End If
            If MK.Exist(1, "EJ73302", "HJERR", "ERRCD", "正誤 = '×' ") Then
                ' No '×' hit changes foc. A page that has only errors of this kind gets its
                ' markers but no focus change.
                J0021MK.Text = "ERR"
            End If
            If MK.Exist(1, "EJ73303", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0022MK.Text = "ERR"
            End If
            If MK.Exist(1, "EJ73304", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0023MK.Text = "ERR"
            End If
            If MK.Exist(1, "EJ73306", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0025MK.Text = "ERR"
            End If
            If MK.Exist(1, "EJ73307", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0026MK.Text = "ERR"
            End If
            If MK.Exist(1, "EJ73308", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0027MK.Text = "ERR"
            End If
            If MK.Exist(1, "EJ73309", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0028MK.Text = "ERR"
            End If
            If MK.Exist(1, "EJ73310", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0029MK.Text = "ERR"
            End If
            If MK.Exist(1, "EJ73311", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0041MK.Text = "ERR"
            End If
            If MK.Exist(1, "EJ73312", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0042MK.Text = "ERR"
            End If
            If MK.Exist(1, "EJ73313", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0043MK.Text = "ERR"
            End If
            If MK.Exist(1, "EJ73315", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0045MK.Text = "ERR"
            End If
            If MK.Exist(1, "EJ73316", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0046MK.Text = "ERR"
            End If
            If MK.Exist(1, "EJ73317", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0047MK.Text = "ERR"
            End If
            If MK.Exist(1, "EJ73318", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0048MK.Text = "ERR"
            End If
            If MK.Exist(1, "EJ73319", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0049MK.Text = "ERR"
            End If
            If MK.Exist(1, "EJ73330", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0081MK.Text = "ERR"
            End If
            If MK.Exist(1, "EJ73331", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0082MK.Text = "ERR"
            End If
            If MK.Exist(1, "EJ73332", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0083MK.Text = "ERR"
            End If
            If MK.Exist(1, "EJ73333", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0085MK.Text = "ERR"
            End If
            If MK.Exist(1, "EJ73334", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0086MK.Text = "ERR"
            End If
            If MK.Exist(1, "EJ73335", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0088MK.Text = "ERR"
            End If
            If MK.Exist(1, "EJ73336", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0089MK.Text = "ERR"
            End If
            If MK.Exist(1, "EJ73337", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0101MK.Text = "ERR"
            End If
            If MK.Exist(1, "EJ73338", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0102MK.Text = "ERR"
            End If
            If MK.Exist(1, "EJ73339", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0103MK.Text = "ERR"
            End If
            If MK.Exist(1, "EJ73340", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0105MK.Text = "ERR"
            End If
            If MK.Exist(1, "EJ73341", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0106MK.Text = "ERR"
            End If
            If MK.Exist(1, "EJ73342", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0108MK.Text = "ERR"
            End If
            If MK.Exist(1, "EJ73343", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0109MK.Text = "ERR"
            End If
            If MK.Exist(1, "EJ73349", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0191MK.Text = "ERR"
            End If
            If MK.Exist(1, "EJ73350", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0192MK.Text = "ERR"
            End If


            ' Focus is applied once, after all lookups, so exactly one control is focused however
            ' many codes matched.
            If foc IsNot Nothing Then foc.Focus()

            ' gikbn1 on pm is set to 2, and pm is placed in Session under "Param" before
            ' Window_Open is called. This way the session already holds it when the print page is
            ' requested.
            pm.gikbn1 = 2
            Session("Param") = pm
            ' The print window is requested on every run that reaches this point, even when no
            ' marker was set.
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            ' True is reached only after every lookup, the focus step and the print request have
            ' succeeded.
            Data_Check = True

        Catch ex As Exception
            ' The error is reported to the user with the method name as its label. Because it is
            ' handled here, the method returns False instead of rethrowing.
            JMsgBox("Data_Check", ex.Message)
        Finally
            ' MK is closed on both the normal path and the exception path, after any Open that
            ' succeeded.
            MK.Close()
        End Try
    End Function
#Region "checkボタン　SQL関連"
    ''' <summary>
    ''' Builds and returns SQL text without touching a database. The caller runs it and reads the
    ''' columns by their aliases.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        ' The result is built up by string concatenation, in the order select list, from clause,
        ' where clause, then the closing semicolon.
        Sql_Select_Set = ""
        Sql_Select_Set = "select "
        ' Each column is given an alias with the prefix "tb1_". Whoever reads the result must ask
        ' for "tb1_J0011" and not "J0011".
        Sql_Select_Set += " tb1.NENDO as tb1_NENDO"
        Sql_Select_Set += ",tb1.TCD as tb1_TCD"
        Sql_Select_Set += ",tb1.HCD as tb1_HCD"
        Sql_Select_Set += ",tb1.J0011 as tb1_J0011"
        Sql_Select_Set += ",tb1.J0012 as tb1_J0012"
        Sql_Select_Set += ",tb1.J0015 as tb1_J0015"
        Sql_Select_Set += ",tb1.J0016 as tb1_J0016"
        Sql_Select_Set += ",tb1.J0017 as tb1_J0017"
        Sql_Select_Set += ",tb1.J0031 as tb1_J0031"
        Sql_Select_Set += ",tb1.J0032 as tb1_J0032"
        Sql_Select_Set += ",tb1.J0035 as tb1_J0035"
        Sql_Select_Set += ",tb1.J0036 as tb1_J0036"
        Sql_Select_Set += ",tb1.J0037 as tb1_J0037"
        Sql_Select_Set += ",tb1.J0051 as tb1_J0051"
        Sql_Select_Set += ",tb1.J0052 as tb1_J0052"
        Sql_Select_Set += ",tb1.J0055 as tb1_J0055"
        Sql_Select_Set += ",tb1.J0056 as tb1_J0056"
        Sql_Select_Set += ",tb1.J0057 as tb1_J0057"
        Sql_Select_Set += ",tb1.J0071 as tb1_J0071"
        Sql_Select_Set += ",tb1.J0072 as tb1_J0072"
        Sql_Select_Set += ",tb1.J0075 as tb1_J0075"
        Sql_Select_Set += ",tb1.J0076 as tb1_J0076"
        Sql_Select_Set += ",tb1.J0091 as tb1_J0091"
        Sql_Select_Set += ",tb1.J0092 as tb1_J0092"
        Sql_Select_Set += ",tb1.J0095 as tb1_J0095"
        Sql_Select_Set += ",tb1.J0096 as tb1_J0096"
        Sql_Select_Set += ",tb1.J0111 as tb1_J0111"
        Sql_Select_Set += ",tb1.J0112 as tb1_J0112"
        Sql_Select_Set += ",tb1.J0115 as tb1_J0115"
        Sql_Select_Set += ",tb1.J0116 as tb1_J0116"

        Sql_Select_Set += ",tb1.J0131 as tb1_J0131"
        Sql_Select_Set += ",tb1.J0132 as tb1_J0132"
        Sql_Select_Set += ",tb1.J0135 as tb1_J0135"
        Sql_Select_Set += ",tb1.J0136 as tb1_J0136"
        Sql_Select_Set += ",tb1.J0137 as tb1_J0137"
        Sql_Select_Set += ",tb1.J0141 as tb1_J0141"
        Sql_Select_Set += ",tb1.J0142 as tb1_J0142"
        Sql_Select_Set += ",tb1.J0145 as tb1_J0145"
        Sql_Select_Set += ",tb1.J0146 as tb1_J0146"
        Sql_Select_Set += ",tb1.J0147 as tb1_J0147"
        Sql_Select_Set += ",tb1.J0161 as tb1_J0161"
        Sql_Select_Set += ",tb1.J0162 as tb1_J0162"
        Sql_Select_Set += ",tb1.J0165 as tb1_J0165"
        Sql_Select_Set += ",tb1.J0166 as tb1_J0166"
        Sql_Select_Set += ",tb1.J0167 as tb1_J0167"
        Sql_Select_Set += ",tb1.J0171 as tb1_J0171"
        Sql_Select_Set += ",tb1.J0172 as tb1_J0172"
        Sql_Select_Set += ",tb1.J0175 as tb1_J0175"
        Sql_Select_Set += ",tb1.J0176 as tb1_J0176"
        Sql_Select_Set += ",tb1.J0177 as tb1_J0177"

        ' This second group of J columns continues the same select list. Column order here only
        ' affects the position of each field in the result, not its alias.
        Sql_Select_Set += ",tb1.J0001 as tb1_J0001"
        Sql_Select_Set += ",tb1.J0013 as tb1_J0013"
        Sql_Select_Set += ",tb1.J0018 as tb1_J0018"
        Sql_Select_Set += ",tb1.J0019 as tb1_J0019"
        Sql_Select_Set += ",tb1.J0021 as tb1_J0021"
        Sql_Select_Set += ",tb1.J0022 as tb1_J0022"
        Sql_Select_Set += ",tb1.J0023 as tb1_J0023"
        Sql_Select_Set += ",tb1.J0025 as tb1_J0025"
        Sql_Select_Set += ",tb1.J0026 as tb1_J0026"
        Sql_Select_Set += ",tb1.J0027 as tb1_J0027"
        Sql_Select_Set += ",tb1.J0028 as tb1_J0028"
        Sql_Select_Set += ",tb1.J0029 as tb1_J0029"
        Sql_Select_Set += ",tb1.J0033 as tb1_J0033"
        Sql_Select_Set += ",tb1.J0038 as tb1_J0038"
        Sql_Select_Set += ",tb1.J0039 as tb1_J0039"
        Sql_Select_Set += ",tb1.J0041 as tb1_J0041"
        Sql_Select_Set += ",tb1.J0042 as tb1_J0042"
        Sql_Select_Set += ",tb1.J0043 as tb1_J0043"
        Sql_Select_Set += ",tb1.J0045 as tb1_J0045"
        Sql_Select_Set += ",tb1.J0046 as tb1_J0046"
        Sql_Select_Set += ",tb1.J0047 as tb1_J0047"
        Sql_Select_Set += ",tb1.J0048 as tb1_J0048"
        Sql_Select_Set += ",tb1.J0049 as tb1_J0049"
        Sql_Select_Set += ",tb1.J0053 as tb1_J0053"
        Sql_Select_Set += ",tb1.J0058 as tb1_J0058"
        Sql_Select_Set += ",tb1.J0059 as tb1_J0059"
        Sql_Select_Set += ",tb1.J0061 as tb1_J0061"
        Sql_Select_Set += ",tb1.J0062 as tb1_J0062"
        Sql_Select_Set += ",tb1.J0073 as tb1_J0073"
        Sql_Select_Set += ",tb1.J0078 as tb1_J0078"
        Sql_Select_Set += ",tb1.J0079 as tb1_J0079"
        Sql_Select_Set += ",tb1.J0081 as tb1_J0081"
        Sql_Select_Set += ",tb1.J0082 as tb1_J0082"
        Sql_Select_Set += ",tb1.J0083 as tb1_J0083"
        Sql_Select_Set += ",tb1.J0085 as tb1_J0085"
        Sql_Select_Set += ",tb1.J0086 as tb1_J0086"
        Sql_Select_Set += ",tb1.J0088 as tb1_J0088"
        Sql_Select_Set += ",tb1.J0089 as tb1_J0089"
        Sql_Select_Set += ",tb1.J0093 as tb1_J0093"
        Sql_Select_Set += ",tb1.J0098 as tb1_J0098"
        Sql_Select_Set += ",tb1.J0099 as tb1_J0099"
        Sql_Select_Set += ",tb1.J0101 as tb1_J0101"
        Sql_Select_Set += ",tb1.J0102 as tb1_J0102"
        Sql_Select_Set += ",tb1.J0103 as tb1_J0103"
        Sql_Select_Set += ",tb1.J0105 as tb1_J0105"
        Sql_Select_Set += ",tb1.J0106 as tb1_J0106"
        Sql_Select_Set += ",tb1.J0108 as tb1_J0108"
        Sql_Select_Set += ",tb1.J0109 as tb1_J0109"
        Sql_Select_Set += ",tb1.J0113 as tb1_J0113"
        Sql_Select_Set += ",tb1.J0118 as tb1_J0118"
        Sql_Select_Set += ",tb1.J0119 as tb1_J0119"
        Sql_Select_Set += ",tb1.J0121 as tb1_J0121"
        Sql_Select_Set += ",tb1.J0122 as tb1_J0122"

        Sql_Select_Set += ",tb1.J0133 as tb1_J0133"
        Sql_Select_Set += ",tb1.J0138 as tb1_J0138"
        Sql_Select_Set += ",tb1.J0139 as tb1_J0139"
        Sql_Select_Set += ",tb1.J0143 as tb1_J0143"
        Sql_Select_Set += ",tb1.J0148 as tb1_J0148"
        Sql_Select_Set += ",tb1.J0149 as tb1_J0149"
        Sql_Select_Set += ",tb1.J0151 as tb1_J0151"
        Sql_Select_Set += ",tb1.J0152 as tb1_J0152"
        Sql_Select_Set += ",tb1.J0163 as tb1_J0163"
        Sql_Select_Set += ",tb1.J0168 as tb1_J0168"
        Sql_Select_Set += ",tb1.J0169 as tb1_J0169"
        Sql_Select_Set += ",tb1.J0173 as tb1_J0173"
        Sql_Select_Set += ",tb1.J0178 as tb1_J0178"
        Sql_Select_Set += ",tb1.J0179 as tb1_J0179"
        Sql_Select_Set += ",tb1.J0181 as tb1_J0181"
        Sql_Select_Set += ",tb1.J0182 as tb1_J0182"

        Sql_Select_Set += ",tb1.J0191 as tb1_J0191"
        Sql_Select_Set += ",tb1.J0192 as tb1_J0192"
        Sql_Select_Set += ",tb1.J0193 as tb1_J0193"

        ' UPDCHK is selected along with the data columns, so it is returned with every matching
        ' row.
        Sql_Select_Set += ",tb1.UPDCHK as tb1_UPDCHK"

        ' JISY0932 is aliased tb1, and every column reference and alias above depends on that
        ' alias.
        Sql_Select_Set += " from JISY0932 as tb1"

        ' Only NENDO is quoted, with any single quote doubled. For example, gﾈﾝﾄﾞ = "AB'C" becomes
        ' 'AB''C'. TCD and HCD are inserted unquoted as their ToString text. With TCD 13 and HCD 5
        ' the clause reads "tb1.TCD = 13 and tb1.HCD = 5". The between condition adds a range, so
        ' an HCD outside 001–299 matches no rows.
        Sql_Select_Set += "  where tb1.NENDO =  '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' " _
                       & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                       & "  and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                       & " and  tb1.HCD between 001 and 299"
        ' The closing semicolon is part of the returned text, so the caller receives one complete
        ' statement.
        Sql_Select_Set += ";"

    End Function
#End Region

End Class
