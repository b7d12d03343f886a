' Runs the error check for one report page and builds the query that reads its rows. Data_Check
' does the work in order. It gives the page's prefecture, insurer, year, month and div to a
' ClsCheck, clears every marker label and runs the check calls. It then asks Exist about each
' error code in HJERR and writes "CHK" or "ERR" into the matching marker label. All warnings are
' checked before any errors, and the first focusing warning that matches decides which TextBox
' gets focus, after which pm goes into the session and the error printout window opens.
' Sql_Select_Set returns a SELECT over JISY0832, filtered by the same year, prefecture and insurer
' fields the check uses.
Imports System.Web.UI.WebControls

Partial Public Class J07026画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' エラーチェック
    ''' </summary>
    Private Function Data_Check() As Boolean
        ' rtn becomes True only when every step finishes without an exception. It says the check
        ' ran, not that the data passed: it stays True even when fields are marked ERR. On an
        ' exception the message is shown and False is returned.
        Dim rtn As Boolean = False
        ' clsa is closed in the Finally block, so it is released on both the success and the
        ' exception path.
        Dim clsa As ClsCheck = New ClsCheck
        ' Open is called before the Try. If it throws, neither the Catch message nor the Close in
        ' Finally runs, and the exception reaches the caller. Any code added between here and the
        ' Try is also outside that handling.
        clsa.Open()

        ' The check object takes the page's prefecture, insurer, month, year and div before any
        ' check call, so the checks below run against the report being edited.
        clsa.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        clsa.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        clsa.gﾈﾝｹﾞﾂ = Me.gﾈﾝｹﾞﾂ
        clsa.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
        clsa.gdiv = Me.gdiv
        ' ptxt holds the TextBox that gets focus at the end. It starts as Nothing and is set at
        ' most once, by the first focusing warning that matches. If it is still Nothing at the
        ' end, focus is left where it was.
        Dim ptxt As TextBox = Nothing
        Try

            ' Every marker label is cleared first because label text is kept across postbacks.
            ' Without this, a mark from an earlier check would stay beside a field that now
            ' passes.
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
            ptxt = Nothing


            ' These calls run before any Exist lookup, because the lookups read the HJERR rows
            ' this sequence leaves behind.
            clsa.HJERR削()

            ' Keep HJERR削 and HJERRW削 ahead of J07026CHK and HJERR作. The Exist lookups below read
            ' whatever this four-call sequence leaves in HJERR, so moving a call changes which
            ' markers appear.
            clsa.HJERRW削()

            clsa.J07026CHK(0)
            ' If any of these four calls throws, all marking, focus and the printout are skipped,
            ' and the method returns False with the marker labels already blank.
            clsa.HJERR作(80)

            ' Warnings (正誤 = '△') are marked "CHK". ptxt keeps the first flagged field in the
            ' order of these blocks, so reordering them changes where focus lands.
            If clsa.Exist(1, "EJ72625", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0011MK.Text = "CHK"
                If ptxt Is Nothing Then
                    ptxt = J0011
                End If
            End If

            ' EJ72627 is the focusing warning for row J003x. If EJ72625 already matched, J0031MK
            ' is still marked but focus stays on J0011.
            If clsa.Exist(1, "EJ72627", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0031MK.Text = "CHK"
                If ptxt Is Nothing Then
                    ptxt = J0031
                End If
            End If

            If clsa.Exist(1, "EJ72629", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0051MK.Text = "CHK"
                If ptxt Is Nothing Then
                    ptxt = J0051
                End If
            End If

            ' EJ72644, EJ72646 and EJ72648 mark the first field of rows J007x, J009x and J011x.
            ' These rows have no two-label warning further down, so only these blocks can send
            ' focus to J0071, J0091 or J0111.
            If clsa.Exist(1, "EJ72644", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0071MK.Text = "CHK"
                If ptxt Is Nothing Then
                    ptxt = J0071
                End If
            End If

            If clsa.Exist(1, "EJ72646", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0091MK.Text = "CHK"
                If ptxt Is Nothing Then
                    ptxt = J0091
                End If
            End If

            If clsa.Exist(1, "EJ72648", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0111MK.Text = "CHK"
                If ptxt Is Nothing Then
                    ptxt = J0111
                End If
            End If

            ' From here the focusing warnings cover rows J013x to J017x. Each of these rows also
            ' has a two-label warning further down, which can set the same first marker again.
            If clsa.Exist(1, "EJ72655", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0131MK.Text = "CHK"
                If ptxt Is Nothing Then
                    ptxt = J0131
                End If
            End If

            If clsa.Exist(1, "EJ72656", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0141MK.Text = "CHK"
                If ptxt Is Nothing Then
                    ptxt = J0141
                End If
            End If

            If clsa.Exist(1, "EJ72657", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0161MK.Text = "CHK"
                If ptxt Is Nothing Then
                    ptxt = J0161
                End If
            End If

            If clsa.Exist(1, "EJ72658", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0171MK.Text = "CHK"
                If ptxt Is Nothing Then
                    ptxt = J0171
                End If
            End If

            ' These warnings only mark a label and never set ptxt. A report with only these
            ' warnings gets no focus move.
            If clsa.Exist(1, "EJ72620", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' EJ72620 to EJ72624 mark the third field of rows J001x to J005x, in row order.
                ' J0023MK and J0043MK are also written later by the error codes EJ72604 and
                ' EJ72613.
                J0013MK.Text = "CHK"
            End If

            If clsa.Exist(1, "EJ72621", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0023MK.Text = "CHK"
            End If

            If clsa.Exist(1, "EJ72622", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0033MK.Text = "CHK"
            End If

            If clsa.Exist(1, "EJ72623", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0043MK.Text = "CHK"
            End If

            If clsa.Exist(1, "EJ72624", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0053MK.Text = "CHK"
            End If

            If clsa.Exist(1, "EJ72626", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' EJ72626 and EJ72628 mark J0021 and J0041. The same labels are also marked by
                ' EJ72668 and EJ72670, and by the errors EJ72602 and EJ72611. A later '×' match
                ' turns any of these CHK marks into ERR.
                J0021MK.Text = "CHK"
            End If

            If clsa.Exist(1, "EJ72628", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0041MK.Text = "CHK"
            End If

            If clsa.Exist(1, "EJ72651", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' EJ72651 to EJ72654 mark the third field of rows J013x, J014x, J016x and J017x.
                ' No error code below touches these labels, so they can only show CHK or stay
                ' blank.
                J0133MK.Text = "CHK"
            End If

            If clsa.Exist(1, "EJ72652", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0143MK.Text = "CHK"
            End If

            If clsa.Exist(1, "EJ72653", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0163MK.Text = "CHK"
            End If

            If clsa.Exist(1, "EJ72654", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0173MK.Text = "CHK"
            End If

            If clsa.Exist(1, "EJ72645", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' EJ72645 and EJ72647 mark J0081 and J0101. The errors EJ72630 and EJ72637 write
                ' the same two labels later, so ERR wins when both codes match.
                J0081MK.Text = "CHK"
            End If

            If clsa.Exist(1, "EJ72647", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0101MK.Text = "CHK"
            End If

            ' Each of these codes marks two labels on the same row but moves focus to the second
            ' field, and only when no earlier block has set ptxt. For example, if EJ72625 and
            ' EJ72667 both match, focus goes to J0011, not J0012.
            If clsa.Exist(1, "EJ72667", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' Writing "CHK" to J0011MK again does no harm when EJ72625 already set it. J0012MK
                ' gets its only mark from this block.
                J0011MK.Text = "CHK"
                J0012MK.Text = "CHK"
                If ptxt Is Nothing Then
                    ptxt = J0012
                End If
            End If

            ' EJ72668 and EJ72670 mark their labels but leave ptxt untouched.
            If clsa.Exist(1, "EJ72668", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0021MK.Text = "CHK"
                J0022MK.Text = "CHK"
            End If

            ' For example, if EJ72669 and EJ72671 are the only focusing warnings that match, focus
            ' goes to J0032, because this block comes before the EJ72671 block.
            If clsa.Exist(1, "EJ72669", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0031MK.Text = "CHK"
                J0032MK.Text = "CHK"
                If ptxt Is Nothing Then
                    ptxt = J0032
                End If
            End If

            If clsa.Exist(1, "EJ72670", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0041MK.Text = "CHK"
                J0042MK.Text = "CHK"
            End If

            If clsa.Exist(1, "EJ72671", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0051MK.Text = "CHK"
                J0052MK.Text = "CHK"
                If ptxt Is Nothing Then
                    ptxt = J0052
                End If
            End If

            ' The second-field blocks for rows J013x to J017x work the same way. Their first-field
            ' warnings, EJ72655 to EJ72658, come earlier, so those take focus ahead of these
            ' second fields.
            If clsa.Exist(1, "EJ72677", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0131MK.Text = "CHK"
                J0132MK.Text = "CHK"
                If ptxt Is Nothing Then
                    ptxt = J0132
                End If
            End If

            If clsa.Exist(1, "EJ72678", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0141MK.Text = "CHK"
                J0142MK.Text = "CHK"
                If ptxt Is Nothing Then
                    ptxt = J0142
                End If
            End If

            If clsa.Exist(1, "EJ72679", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0161MK.Text = "CHK"
                J0162MK.Text = "CHK"
                If ptxt Is Nothing Then
                    ptxt = J0162
                End If
            End If

            If clsa.Exist(1, "EJ72680", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0171MK.Text = "CHK"
                J0172MK.Text = "CHK"
                If ptxt Is Nothing Then
                    ptxt = J0172
                End If
            End If

            ' Errors (正誤 = '×') are checked after every warning so that "ERR" overwrites "CHK" on
            ' a shared label. For example, EJ72668 followed by EJ72602 leaves J0021MK as "ERR".
            ' Errors never set ptxt, so an error alone does not move focus.
            If clsa.Exist(1, "EJ72601", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' EJ72601 is the only code that marks J0001MK, so this label ends as ERR or blank.
                J0001MK.Text = "ERR"
            End If

            ' EJ72602 to EJ72604 cover J0021 to J0023. J0022MK may already hold CHK from EJ72668,
            ' and J0023MK from EJ72621; these writes replace it.
            If clsa.Exist(1, "EJ72602", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0021MK.Text = "ERR"
            End If

            If clsa.Exist(1, "EJ72603", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0022MK.Text = "ERR"
            End If

            If clsa.Exist(1, "EJ72604", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0023MK.Text = "ERR"
            End If

            ' EJ72606 to EJ72610 mark J0025 to J0029. None of these fields has a warning code, so
            ' each label ends as ERR or blank.
            If clsa.Exist(1, "EJ72606", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0025MK.Text = "ERR"
            End If

            If clsa.Exist(1, "EJ72607", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0026MK.Text = "ERR"
            End If

            If clsa.Exist(1, "EJ72608", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0027MK.Text = "ERR"
            End If

            If clsa.Exist(1, "EJ72609", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0028MK.Text = "ERR"
            End If

            If clsa.Exist(1, "EJ72610", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0029MK.Text = "ERR"
            End If

            ' EJ72611 to EJ72613 replace any CHK that EJ72628, EJ72670 or EJ72623 left on J0041 to
            ' J0043.
            If clsa.Exist(1, "EJ72611", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0041MK.Text = "ERR"
            End If

            If clsa.Exist(1, "EJ72612", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0042MK.Text = "ERR"
            End If

            If clsa.Exist(1, "EJ72613", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0043MK.Text = "ERR"
            End If

            ' EJ72615 to EJ72619 mark J0045 to J0049. Like J0025 to J0029 above, these fields take
            ' no warning.
            If clsa.Exist(1, "EJ72615", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0045MK.Text = "ERR"
            End If

            If clsa.Exist(1, "EJ72616", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0046MK.Text = "ERR"
            End If

            If clsa.Exist(1, "EJ72617", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0047MK.Text = "ERR"
            End If

            If clsa.Exist(1, "EJ72618", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0048MK.Text = "ERR"
            End If

            If clsa.Exist(1, "EJ72619", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0049MK.Text = "ERR"
            End If

            If clsa.Exist(1, "EJ72630", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0081MK.Text = "ERR"
            End If

            ' EJ72631 to EJ72636 mark J0082 to J0089, skipping J0084 and J0087. This method
            ' neither clears nor sets a marker for those two.
            If clsa.Exist(1, "EJ72631", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0082MK.Text = "ERR"
            End If

            If clsa.Exist(1, "EJ72632", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0083MK.Text = "ERR"
            End If

            If clsa.Exist(1, "EJ72633", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0085MK.Text = "ERR"
            End If

            If clsa.Exist(1, "EJ72634", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0086MK.Text = "ERR"
            End If

            If clsa.Exist(1, "EJ72635", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0088MK.Text = "ERR"
            End If

            If clsa.Exist(1, "EJ72636", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0089MK.Text = "ERR"
            End If

            If clsa.Exist(1, "EJ72637", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0101MK.Text = "ERR"
            End If

            ' EJ72638 to EJ72643 follow the same layout for J0102 to J0109, again skipping the
            ' fourth and seventh fields.
            If clsa.Exist(1, "EJ72638", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0102MK.Text = "ERR"
            End If

            If clsa.Exist(1, "EJ72639", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0103MK.Text = "ERR"
            End If

            If clsa.Exist(1, "EJ72640", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0105MK.Text = "ERR"
            End If

            If clsa.Exist(1, "EJ72641", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0106MK.Text = "ERR"
            End If

            If clsa.Exist(1, "EJ72642", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0108MK.Text = "ERR"
            End If

            If clsa.Exist(1, "EJ72643", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0109MK.Text = "ERR"
            End If

            ' EJ72649 and EJ72650 are the only codes for J0191 and J0192. They come after EJ72643
            ' because EJ72644 to EJ72648 are used as warnings above.
            If clsa.Exist(1, "EJ72649", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0191MK.Text = "ERR"
            End If

            If clsa.Exist(1, "EJ72650", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0192MK.Text = "ERR"
            End If

            ' Focus moves only when a focusing warning matched.
            If ptxt IsNot Nothing Then
                ' Focus is applied when the page renders. A later Focus call in the same request
                ' takes its place.
                ptxt.Focus()
            End If

            ' gikbn1 = 2 and the updated pm are put in the session before the window is opened.
            ' The printout opens whenever the checks complete, whether or not any field was
            ' flagged.
            pm.gikbn1 = 2
            Session("Param") = pm
            ' If Window_Open throws, rtn stays False even though the markers and focus have
            ' already been set.
            Call Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            rtn = True

        Catch ex As Exception
            ' The exception is not rethrown. JMsgBox gets the method name and the message, and the
            ' caller only sees False.
            JMsgBox("Data_Check", ex.Message)
        Finally
            ' Close runs on both paths, including after an exception from the check calls or from
            ' Window_Open.
            clsa.Close()
        End Try
        Return rtn
    End Function


    ''' <summary>
    ''' SELECT文
    ''' </summary>
    Private Function Sql_Select_Set() As String
        ' Builds the query that loads the report rows for one year, prefecture and insurer from
        ' JISY0832. Every column is aliased with a tb1_ prefix, so renaming an alias changes the
        ' column name in the result.
        Dim SqlTxt As String = ""

        ' The columns are not in numeric order: J0011 to J0177 come first, then J0001 to J0193,
        ' then UPDCHK. Code that reads the result by position depends on this order, while code
        ' that reads it by the tb1_ name does not.
        SqlTxt = "select "
        ' NENDO, TCD and HCD are selected as well as filtered on, so each returned row carries its
        ' own key values.
        SqlTxt += " tb1.NENDO as tb1_NENDO"
        SqlTxt += ",tb1.TCD as tb1_TCD"
        SqlTxt += ",tb1.HCD as tb1_HCD"
        SqlTxt += ",tb1.J0011 as tb1_J0011"
        SqlTxt += ",tb1.J0012 as tb1_J0012"
        SqlTxt += ",tb1.J0015 as tb1_J0015"
        SqlTxt += ",tb1.J0016 as tb1_J0016"
        SqlTxt += ",tb1.J0017 as tb1_J0017"
        SqlTxt += ",tb1.J0031 as tb1_J0031"
        SqlTxt += ",tb1.J0032 as tb1_J0032"
        SqlTxt += ",tb1.J0035 as tb1_J0035"
        SqlTxt += ",tb1.J0036 as tb1_J0036"
        SqlTxt += ",tb1.J0037 as tb1_J0037"
        SqlTxt += ",tb1.J0051 as tb1_J0051"
        SqlTxt += ",tb1.J0052 as tb1_J0052"
        SqlTxt += ",tb1.J0055 as tb1_J0055"
        SqlTxt += ",tb1.J0056 as tb1_J0056"
        SqlTxt += ",tb1.J0057 as tb1_J0057"
        SqlTxt += ",tb1.J0071 as tb1_J0071"
        SqlTxt += ",tb1.J0072 as tb1_J0072"
        SqlTxt += ",tb1.J0075 as tb1_J0075"
        SqlTxt += ",tb1.J0076 as tb1_J0076"
        SqlTxt += ",tb1.J0091 as tb1_J0091"
        SqlTxt += ",tb1.J0092 as tb1_J0092"
        SqlTxt += ",tb1.J0095 as tb1_J0095"
        SqlTxt += ",tb1.J0096 as tb1_J0096"
        SqlTxt += ",tb1.J0111 as tb1_J0111"
        SqlTxt += ",tb1.J0112 as tb1_J0112"
        SqlTxt += ",tb1.J0115 as tb1_J0115"
        SqlTxt += ",tb1.J0116 as tb1_J0116"
        SqlTxt += ",tb1.J0131 as tb1_J0131"
        SqlTxt += ",tb1.J0132 as tb1_J0132"
        SqlTxt += ",tb1.J0135 as tb1_J0135"
        SqlTxt += ",tb1.J0136 as tb1_J0136"
        SqlTxt += ",tb1.J0137 as tb1_J0137"
        SqlTxt += ",tb1.J0141 as tb1_J0141"
        SqlTxt += ",tb1.J0142 as tb1_J0142"
        SqlTxt += ",tb1.J0145 as tb1_J0145"
        SqlTxt += ",tb1.J0146 as tb1_J0146"
        SqlTxt += ",tb1.J0147 as tb1_J0147"
        SqlTxt += ",tb1.J0161 as tb1_J0161"
        SqlTxt += ",tb1.J0162 as tb1_J0162"
        SqlTxt += ",tb1.J0165 as tb1_J0165"
        SqlTxt += ",tb1.J0166 as tb1_J0166"
        SqlTxt += ",tb1.J0167 as tb1_J0167"
        SqlTxt += ",tb1.J0171 as tb1_J0171"
        SqlTxt += ",tb1.J0172 as tb1_J0172"
        SqlTxt += ",tb1.J0175 as tb1_J0175"
        SqlTxt += ",tb1.J0176 as tb1_J0176"
        SqlTxt += ",tb1.J0177 as tb1_J0177"
        SqlTxt += ",tb1.J0001 as tb1_J0001"
        SqlTxt += ",tb1.J0013 as tb1_J0013"
        SqlTxt += ",tb1.J0018 as tb1_J0018"
        SqlTxt += ",tb1.J0019 as tb1_J0019"
        SqlTxt += ",tb1.J0021 as tb1_J0021"
        SqlTxt += ",tb1.J0022 as tb1_J0022"
        SqlTxt += ",tb1.J0023 as tb1_J0023"
        SqlTxt += ",tb1.J0025 as tb1_J0025"
        SqlTxt += ",tb1.J0026 as tb1_J0026"
        SqlTxt += ",tb1.J0027 as tb1_J0027"
        SqlTxt += ",tb1.J0028 as tb1_J0028"
        SqlTxt += ",tb1.J0029 as tb1_J0029"
        SqlTxt += ",tb1.J0033 as tb1_J0033"
        SqlTxt += ",tb1.J0038 as tb1_J0038"
        SqlTxt += ",tb1.J0039 as tb1_J0039"
        SqlTxt += ",tb1.J0041 as tb1_J0041"
        SqlTxt += ",tb1.J0042 as tb1_J0042"
        SqlTxt += ",tb1.J0043 as tb1_J0043"
        SqlTxt += ",tb1.J0045 as tb1_J0045"
        SqlTxt += ",tb1.J0046 as tb1_J0046"
        SqlTxt += ",tb1.J0047 as tb1_J0047"
        SqlTxt += ",tb1.J0048 as tb1_J0048"
        SqlTxt += ",tb1.J0049 as tb1_J0049"
        SqlTxt += ",tb1.J0053 as tb1_J0053"
        SqlTxt += ",tb1.J0058 as tb1_J0058"
        SqlTxt += ",tb1.J0059 as tb1_J0059"
        SqlTxt += ",tb1.J0061 as tb1_J0061"
        SqlTxt += ",tb1.J0062 as tb1_J0062"
        SqlTxt += ",tb1.J0073 as tb1_J0073"
        SqlTxt += ",tb1.J0078 as tb1_J0078"
        SqlTxt += ",tb1.J0079 as tb1_J0079"
        SqlTxt += ",tb1.J0081 as tb1_J0081"
        SqlTxt += ",tb1.J0082 as tb1_J0082"
        SqlTxt += ",tb1.J0083 as tb1_J0083"
        SqlTxt += ",tb1.J0085 as tb1_J0085"
        SqlTxt += ",tb1.J0086 as tb1_J0086"
        SqlTxt += ",tb1.J0088 as tb1_J0088"
        SqlTxt += ",tb1.J0089 as tb1_J0089"
        SqlTxt += ",tb1.J0093 as tb1_J0093"
        SqlTxt += ",tb1.J0098 as tb1_J0098"
        SqlTxt += ",tb1.J0099 as tb1_J0099"
        SqlTxt += ",tb1.J0101 as tb1_J0101"
        SqlTxt += ",tb1.J0102 as tb1_J0102"
        SqlTxt += ",tb1.J0103 as tb1_J0103"
        SqlTxt += ",tb1.J0105 as tb1_J0105"
        SqlTxt += ",tb1.J0106 as tb1_J0106"
        SqlTxt += ",tb1.J0108 as tb1_J0108"
        SqlTxt += ",tb1.J0109 as tb1_J0109"
        SqlTxt += ",tb1.J0113 as tb1_J0113"
        SqlTxt += ",tb1.J0118 as tb1_J0118"
        SqlTxt += ",tb1.J0119 as tb1_J0119"
        SqlTxt += ",tb1.J0121 as tb1_J0121"
        SqlTxt += ",tb1.J0122 as tb1_J0122"
        SqlTxt += ",tb1.J0133 as tb1_J0133"
        SqlTxt += ",tb1.J0138 as tb1_J0138"
        SqlTxt += ",tb1.J0139 as tb1_J0139"
        SqlTxt += ",tb1.J0143 as tb1_J0143"
        SqlTxt += ",tb1.J0148 as tb1_J0148"
        SqlTxt += ",tb1.J0149 as tb1_J0149"
        SqlTxt += ",tb1.J0151 as tb1_J0151"
        SqlTxt += ",tb1.J0152 as tb1_J0152"
        SqlTxt += ",tb1.J0163 as tb1_J0163"
        SqlTxt += ",tb1.J0168 as tb1_J0168"
        SqlTxt += ",tb1.J0169 as tb1_J0169"
        SqlTxt += ",tb1.J0173 as tb1_J0173"
        SqlTxt += ",tb1.J0178 as tb1_J0178"
        SqlTxt += ",tb1.J0179 as tb1_J0179"
        SqlTxt += ",tb1.J0181 as tb1_J0181"
        SqlTxt += ",tb1.J0182 as tb1_J0182"
        SqlTxt += ",tb1.J0191 as tb1_J0191"
        SqlTxt += ",tb1.J0192 as tb1_J0192"
        SqlTxt += ",tb1.J0193 as tb1_J0193"
        ' UPDCHK is read along with the data, but nothing in this method compares or changes it.
        SqlTxt += ",tb1.UPDCHK as tb1_UPDCHK"
        ' tb1 is the only table in the query. The alias is used only to qualify the column names
        ' above and in the where clause.
        SqlTxt += " from JISY0832 as tb1"
        ' gﾈﾝﾄﾞ goes in as a quoted literal, while the prefecture and insurer numbers are inserted
        ' bare through ToString. For example, with prefecture 13 and insurer 5 the tail reads
        ' "tb1.TCD = 13 and tb1.HCD = 5 and tb1.HCD between 001 and 299". 001 is an unquoted
        ' number and means 1. An insurer number outside 1 to 299 returns no rows even when it
        ' equals HCD.
        SqlTxt += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and " & " tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" & " and " & " tb1.HCD between 001 and 299"
        ' The statement ends with a semicolon, so callers should run it as returned and not append
        ' further clauses after it.
        SqlTxt += ";"
        Return SqlTxt
    End Function

End Class
