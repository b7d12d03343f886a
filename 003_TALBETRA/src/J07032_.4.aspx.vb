' Validates the record identified by the page's key values, marks every input row that the check
' flagged, and builds the SELECT text that reads that same record from JISY08A. Data_Check copies
' the shared fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ and gdiv onto a ClsCheck instance.
' It then clears the old error information, runs J07032CHK and creates the new error information.
' Next it looks up one error code after another in HJERR, writing "CHK" or "ERR" into marker
' labels and choosing a text box to focus. Finally it stores pm in session and opens the error
' print page. Sql_Select_Set reads three of the same shared fields to build its WHERE clause, so
' both methods act on the record those fields name.
Option Strict Off
Option Explicit On
Imports Microsoft.AspNet.Identity
Imports Microsoft.AspNet.Identity.Owin
Imports System.Linq
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.SqlClient
Imports System


Partial Public Class J07032画
    Inherits System.Web.UI.Page

    '''------------------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' チェック処理
    ''' </summary>
    ''' <remarks></remarks>
    '''------------------------------------------------------------------------------------------------------------
    Private Function Data_Check() As Boolean
        ' The result stays False unless control reaches the last statement of the Try block. Any
        ' exception thrown after Open therefore returns False to the caller.
        Data_Check = False

        ' Open is called outside the Try, so an exception from Open goes straight to the caller:
        ' JMsgBox is not shown and Close in Finally is not reached. After Open succeeds, Finally
        ' closes the checker on every path.
        Dim ClsChk As New ClsCheck

        ClsChk.Open()

        ' The key values are copied onto the checker before any of its calls other than Open.
        ' gﾈﾝｹﾞﾂ and gdiv go only to the checker; Sql_Select_Set uses just the year and the two
        ' numbers.
        ClsChk.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ClsChk.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ClsChk.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        ClsChk.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        ClsChk.gdiv = gdiv


        ' FrstCtl records which text box gets focus. Each block below assigns it only while it is
        ' still Nothing, so the earliest matching block in source order wins, not the
        ' lowest-numbered box. For example, if EJ73229 and EJ73267 both match, focus goes to
        ' J0051, even though J0012 has the lower number, because the EJ73229 block runs first.
        Dim FrstCtl As System.Web.UI.WebControls.TextBox = Nothing

        Try

            '-------------------------------------------------------------------------------
            '   エラー行色設定
            '-------------------------------------------------------------------------------
            J0001MK.Text = "" : J0011MK.Text = "" : J0012MK.Text = "" : J0013MK.Text = "" : J0017MK.Text = ""
            ' Every marker label that a block below can set is cleared in this group. A "CHK" or
            ' "ERR" left from an earlier postback therefore disappears once its error code no
            ' longer matches. J0073MK, J0093MK and J0113MK are cleared here but no block below
            ' sets them.
            J0021MK.Text = "" : J0022MK.Text = "" : J0023MK.Text = "" : J0025MK.Text = ""
            J0026MK.Text = "" : J0027MK.Text = "" : J0028MK.Text = "" : J0029MK.Text = ""
            J0031MK.Text = "" : J0032MK.Text = "" : J0033MK.Text = "" : J0037MK.Text = ""
            J0041MK.Text = "" : J0042MK.Text = "" : J0043MK.Text = "" : J0045MK.Text = ""
            J0046MK.Text = "" : J0047MK.Text = "" : J0048MK.Text = "" : J0049MK.Text = ""
            J0051MK.Text = "" : J0052MK.Text = "" : J0053MK.Text = "" : J0057MK.Text = ""
            J0071MK.Text = "" : J0072MK.Text = "" : J0073MK.Text = ""
            J0081MK.Text = "" : J0082MK.Text = "" : J0083MK.Text = "" : J0085MK.Text = ""
            J0086MK.Text = "" : J0088MK.Text = "" : J0089MK.Text = ""
            J0091MK.Text = "" : J0092MK.Text = "" : J0093MK.Text = ""
            J0101MK.Text = "" : J0102MK.Text = "" : J0103MK.Text = "" : J0105MK.Text = ""
            J0106MK.Text = "" : J0108MK.Text = "" : J0109MK.Text = ""
            J0111MK.Text = "" : J0112MK.Text = "" : J0113MK.Text = ""
            J0131MK.Text = "" : J0132MK.Text = "" : J0133MK.Text = "" : J0137MK.Text = ""
            J0141MK.Text = "" : J0142MK.Text = "" : J0143MK.Text = "" : J0147MK.Text = ""
            J0161MK.Text = "" : J0162MK.Text = "" : J0163MK.Text = "" : J0167MK.Text = ""
            J0171MK.Text = "" : J0172MK.Text = "" : J0173MK.Text = "" : J0177MK.Text = ""
            J0191MK.Text = "" : J0192MK.Text = ""

            ' FrstCtl is reset here, inside the Try, right before the marking pass begins.
            FrstCtl = Nothing

            '-------------------------------------------------------------------------------
            '   エラー情報削除
            '-------------------------------------------------------------------------------
            ClsChk.HJERR削()
            ' As the section headers state, old error information is removed, the check runs, and
            ' new error information is created, in that order, before any HJERR lookup. The
            ' markers below therefore come only from this run's results, not from an earlier one.
            ClsChk.HJERRW削()

            '-------------------------------------------------------------------------------
            '   チェック処理
            '-------------------------------------------------------------------------------
            ClsChk.J07032CHK(0)

            '-------------------------------------------------------------------------------
            '   エラー情報作成
            '-------------------------------------------------------------------------------
            ClsChk.HJERR作(80)

            '-------------------------------------------------------------------------------
            '   エラー行色設定
            '-------------------------------------------------------------------------------
            If ClsChk.Exist(1, "EJ73225", "HJERR", "ERRCD", "正誤 = '△' ") Then
                ' The first ten '△' blocks, through EJ73258, each mark one label in the first
                ' position of a row. Each of them can also claim focus for that row's matching
                ' text box.
                J0011MK.Text = "CHK"
                If FrstCtl Is Nothing Then
                    FrstCtl = J0011
                End If
            End If
            If ClsChk.Exist(1, "EJ73227", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0031MK.Text = "CHK"
                If FrstCtl Is Nothing Then
                    FrstCtl = J0031
                End If
            End If
            If ClsChk.Exist(1, "EJ73229", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0051MK.Text = "CHK"
                If FrstCtl Is Nothing Then
                    FrstCtl = J0051
                End If
            End If
            If ClsChk.Exist(1, "EJ73244", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0071MK.Text = "CHK"
                If FrstCtl Is Nothing Then
                    FrstCtl = J0071
                End If
            End If
            If ClsChk.Exist(1, "EJ73246", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0091MK.Text = "CHK"
                If FrstCtl Is Nothing Then
                    FrstCtl = J0091
                End If
            End If
            If ClsChk.Exist(1, "EJ73248", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0111MK.Text = "CHK"
                If FrstCtl Is Nothing Then
                    FrstCtl = J0111
                End If
            End If
            If ClsChk.Exist(1, "EJ73255", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0131MK.Text = "CHK"
                If FrstCtl Is Nothing Then
                    FrstCtl = J0131
                End If
            End If
            If ClsChk.Exist(1, "EJ73256", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0141MK.Text = "CHK"
                If FrstCtl Is Nothing Then
                    FrstCtl = J0141
                End If
            End If
            If ClsChk.Exist(1, "EJ73257", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0161MK.Text = "CHK"
                If FrstCtl Is Nothing Then
                    FrstCtl = J0161
                End If
            End If
            If ClsChk.Exist(1, "EJ73258", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0171MK.Text = "CHK"
                If FrstCtl Is Nothing Then
                    FrstCtl = J0171
                End If
            End If
            ' From EJ73220 through EJ73247, the '△' blocks only set a marker and never touch
            ' FrstCtl. A warning that exists only on these rows leaves the focus unchanged.
            If ClsChk.Exist(1, "EJ73220", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0013MK.Text = "CHK"
            End If
            If ClsChk.Exist(1, "EJ73221", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0023MK.Text = "CHK"
            End If
            If ClsChk.Exist(1, "EJ73222", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0033MK.Text = "CHK"
            End If
            If ClsChk.Exist(1, "EJ73223", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0043MK.Text = "CHK"
            End If
            If ClsChk.Exist(1, "EJ73224", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0053MK.Text = "CHK"
            End If
            If ClsChk.Exist(1, "EJ73226", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0021MK.Text = "CHK"
            End If
            If ClsChk.Exist(1, "EJ73228", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0041MK.Text = "CHK"
            End If
            If ClsChk.Exist(1, "EJ73251", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0133MK.Text = "CHK"
            End If
            If ClsChk.Exist(1, "EJ73252", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0143MK.Text = "CHK"
            End If
            If ClsChk.Exist(1, "EJ73253", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0163MK.Text = "CHK"
            End If
            If ClsChk.Exist(1, "EJ73254", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0173MK.Text = "CHK"
            End If
            If ClsChk.Exist(1, "EJ73245", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0081MK.Text = "CHK"
            End If
            If ClsChk.Exist(1, "EJ73247", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0101MK.Text = "CHK"
            End If
            ' The paired '△' blocks mark two labels at once and point focus at the second text box
            ' of the pair, for example J0012 rather than J0011. J0011MK may already hold "CHK"
            ' from EJ73225, and setting it again changes nothing.
            If ClsChk.Exist(1, "EJ73267", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0011MK.Text = "CHK"
                J0012MK.Text = "CHK"
                If FrstCtl Is Nothing Then
                    FrstCtl = J0012
                End If
            End If
            ' EJ73268 marks J0021MK and J0022MK but never sets focus. EJ73270 below does the same
            ' for J0041MK and J0042MK.
            If ClsChk.Exist(1, "EJ73268", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0021MK.Text = "CHK"
                J0022MK.Text = "CHK"
            End If
            If ClsChk.Exist(1, "EJ73269", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0031MK.Text = "CHK"
                J0032MK.Text = "CHK"
                If FrstCtl Is Nothing Then
                    FrstCtl = J0032
                End If
            End If
            If ClsChk.Exist(1, "EJ73270", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0041MK.Text = "CHK"
                J0042MK.Text = "CHK"
            End If
            If ClsChk.Exist(1, "EJ73271", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0051MK.Text = "CHK"
                J0052MK.Text = "CHK"
                If FrstCtl Is Nothing Then
                    FrstCtl = J0052
                End If
            End If
            If ClsChk.Exist(1, "EJ73277", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0131MK.Text = "CHK"
                J0132MK.Text = "CHK"
                If FrstCtl Is Nothing Then
                    FrstCtl = J0132
                End If
            End If
            If ClsChk.Exist(1, "EJ73278", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0141MK.Text = "CHK"
                J0142MK.Text = "CHK"
                If FrstCtl Is Nothing Then
                    FrstCtl = J0142
                End If
            End If
            If ClsChk.Exist(1, "EJ73279", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0161MK.Text = "CHK"
                J0162MK.Text = "CHK"
                If FrstCtl Is Nothing Then
                    FrstCtl = J0162
                End If
            End If
            If ClsChk.Exist(1, "EJ73280", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0171MK.Text = "CHK"
                J0172MK.Text = "CHK"
                If FrstCtl Is Nothing Then
                    FrstCtl = J0172
                End If
            End If
            ' The '×' section begins here, and any "CHK" written above for the same label is
            ' replaced with "ERR". EJ73201 marks J0001MK but never sets focus.
            If ClsChk.Exist(1, "EJ73201", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0001MK.Text = "ERR"
            End If
            ' EJ73259 and EJ73260 set the same seven labels and the same focus target. Either code
            ' alone produces identical markers, and both together change nothing further. Focus
            ' goes to J0012 only if no earlier block has claimed it. For example, if EJ73225
            ' matched, focus is already on J0011.
            If ClsChk.Exist(1, "EJ73259", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0012MK.Text = "ERR"
                J0022MK.Text = "ERR"
                J0032MK.Text = "ERR"
                J0042MK.Text = "ERR"
                J0052MK.Text = "ERR"
                J0162MK.Text = "ERR"
                J0172MK.Text = "ERR"
                If FrstCtl Is Nothing Then
                    FrstCtl = J0012
                End If
            End If
            If ClsChk.Exist(1, "EJ73260", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0012MK.Text = "ERR"
                J0022MK.Text = "ERR"
                J0032MK.Text = "ERR"
                J0042MK.Text = "ERR"
                J0052MK.Text = "ERR"
                J0162MK.Text = "ERR"
                J0172MK.Text = "ERR"
                If FrstCtl Is Nothing Then
                    FrstCtl = J0012
                End If
            End If
            ' EJ73261 and EJ73262 flag the whole set of labels ending in 7, nine in all, from
            ' J0017MK through J0177MK. They send focus to J0017 when it is still free.
            If ClsChk.Exist(1, "EJ73261", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0017MK.Text = "ERR"
                J0027MK.Text = "ERR"
                J0037MK.Text = "ERR"
                J0047MK.Text = "ERR"
                J0057MK.Text = "ERR"
                J0137MK.Text = "ERR"
                J0147MK.Text = "ERR"
                J0167MK.Text = "ERR"
                J0177MK.Text = "ERR"
                If FrstCtl Is Nothing Then
                    FrstCtl = J0017
                End If
            End If
            If ClsChk.Exist(1, "EJ73262", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0017MK.Text = "ERR"
                J0027MK.Text = "ERR"
                J0037MK.Text = "ERR"
                J0047MK.Text = "ERR"
                J0057MK.Text = "ERR"
                J0137MK.Text = "ERR"
                J0147MK.Text = "ERR"
                J0167MK.Text = "ERR"
                J0177MK.Text = "ERR"
                If FrstCtl Is Nothing Then
                    FrstCtl = J0017
                End If
            End If
            ' EJ73263 and EJ73264 flag the five labels J0072MK to J0112MK in steps of 10. Focus
            ' goes to J0072 when no earlier block has claimed it.
            If ClsChk.Exist(1, "EJ73263", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0072MK.Text = "ERR"
                J0082MK.Text = "ERR"
                J0092MK.Text = "ERR"
                J0102MK.Text = "ERR"
                J0112MK.Text = "ERR"
                If FrstCtl Is Nothing Then
                    FrstCtl = J0072
                End If
            End If
            If ClsChk.Exist(1, "EJ73264", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0072MK.Text = "ERR"
                J0082MK.Text = "ERR"
                J0092MK.Text = "ERR"
                J0102MK.Text = "ERR"
                J0112MK.Text = "ERR"
                If FrstCtl Is Nothing Then
                    FrstCtl = J0072
                End If
            End If
            ' EJ73265 and EJ73266 flag only J0132MK and J0142MK. Any "CHK" already written there
            ' by EJ73277 or EJ73278 is replaced with "ERR".
            If ClsChk.Exist(1, "EJ73265", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0132MK.Text = "ERR"
                J0142MK.Text = "ERR"
                If FrstCtl Is Nothing Then
                    FrstCtl = J0132
                End If
            End If
            If ClsChk.Exist(1, "EJ73266", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0132MK.Text = "ERR"
                J0142MK.Text = "ERR"
                If FrstCtl Is Nothing Then
                    FrstCtl = J0132
                End If
            End If
            ' From here to the end, each '×' block marks exactly one label and never sets focus.
            ' For example, an error found only by EJ73206 shows "ERR" on J0025MK, but focus stays
            ' wherever an earlier block put it, or nowhere.
            If ClsChk.Exist(1, "EJ73202", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0021MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ73203", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0022MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ73204", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0023MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ73206", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0025MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ73207", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0026MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ73208", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0027MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ73209", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0028MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ73210", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0029MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ73211", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0041MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ73212", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0042MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ73213", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0043MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ73215", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0045MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ73216", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0046MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ73217", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0047MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ73218", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0048MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ73219", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0049MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ73230", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0081MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ73231", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0082MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ73232", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0083MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ73233", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0085MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ73234", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0086MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ73235", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0088MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ73236", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0089MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ73237", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0101MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ73238", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0102MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ73239", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0103MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ73240", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0105MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ73241", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0106MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ73242", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0108MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ73243", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0109MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ73249", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0191MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ73250", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0192MK.Text = "ERR"
            End If


            ' Focus is requested only when at least one block chose a text box. When nothing was
            ' flagged, the focus is left as it is.
            If Not FrstCtl Is Nothing Then
                FrstCtl.Focus()
            End If

            ' pm.gikbn1 is set to 2 according to the meanings in the inline comment. It is written
            ' before pm goes into Session("Param"), and the session entry is written before
            ' Window_Open is called.
            pm.gikbn1 = 2 ' 1:見読 2:集計
            Session("Param") = pm

            ' The error print window opens on every run that reaches this line, whether or not any
            ' marker was set.
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            ' True means the steps completed, not that the data passed. A run that marks several
            ' "ERR" labels still returns True, so callers that need the outcome have to look at
            ' the markers or at HJERR.
            Data_Check = True

        Catch ex As Exception
            ' The exception is shown with the method name and its message and is not rethrown, so
            ' the result stays False. Markers set before the failure stay on the page, and focus
            ' and the print window are skipped if the failure came before them.
            JMsgBox("Data_Check", ex.Message)
        Finally
            'クローズ
            ClsChk.Close()

        End Try

    End Function

    '---------------------------------------------------------------------------------------
    '　機能：検索用SQL文字列取得
    '---------------------------------------------------------------------------------------
    Private Function Sql_Select_Set() As String

        ' Sql_Select_Set returns SQL text only and runs nothing. Every column comes back under the
        ' alias tb1_ followed by its name, so code that reads the result by column name has to use
        ' those aliased names.
        Dim StrSQL As String = ""
        ' The string starts over at "select ", so the earlier empty value has no effect on the
        ' result.
        StrSQL = "select "
        ' The key columns NENDO, TCD and HCD come first. The J columns follow in two groups rather
        ' than in numeric order, and any ordinal-based reader depends on this exact order.
        StrSQL = StrSQL & " tb1.NENDO as tb1_NENDO"
        StrSQL = StrSQL & ",tb1.TCD as tb1_TCD"
        StrSQL = StrSQL & ",tb1.HCD as tb1_HCD"
        StrSQL = StrSQL & ",tb1.J0011 as tb1_J0011"
        StrSQL = StrSQL & ",tb1.J0012 as tb1_J0012"
        StrSQL = StrSQL & ",tb1.J0015 as tb1_J0015"
        StrSQL = StrSQL & ",tb1.J0016 as tb1_J0016"
        StrSQL = StrSQL & ",tb1.J0017 as tb1_J0017"
        StrSQL = StrSQL & ",tb1.J0031 as tb1_J0031"
        StrSQL = StrSQL & ",tb1.J0032 as tb1_J0032"
        StrSQL = StrSQL & ",tb1.J0035 as tb1_J0035"
        StrSQL = StrSQL & ",tb1.J0036 as tb1_J0036"
        StrSQL = StrSQL & ",tb1.J0037 as tb1_J0037"
        StrSQL = StrSQL & ",tb1.J0051 as tb1_J0051"
        StrSQL = StrSQL & ",tb1.J0052 as tb1_J0052"
        StrSQL = StrSQL & ",tb1.J0055 as tb1_J0055"
        StrSQL = StrSQL & ",tb1.J0056 as tb1_J0056"
        StrSQL = StrSQL & ",tb1.J0057 as tb1_J0057"
        StrSQL = StrSQL & ",tb1.J0071 as tb1_J0071"
        StrSQL = StrSQL & ",tb1.J0072 as tb1_J0072"
        StrSQL = StrSQL & ",tb1.J0075 as tb1_J0075"
        StrSQL = StrSQL & ",tb1.J0076 as tb1_J0076"
        StrSQL = StrSQL & ",tb1.J0091 as tb1_J0091"
        StrSQL = StrSQL & ",tb1.J0092 as tb1_J0092"
        StrSQL = StrSQL & ",tb1.J0095 as tb1_J0095"
        StrSQL = StrSQL & ",tb1.J0096 as tb1_J0096"
        StrSQL = StrSQL & ",tb1.J0111 as tb1_J0111"
        StrSQL = StrSQL & ",tb1.J0112 as tb1_J0112"
        StrSQL = StrSQL & ",tb1.J0115 as tb1_J0115"
        StrSQL = StrSQL & ",tb1.J0116 as tb1_J0116"
        StrSQL = StrSQL & ",tb1.J0131 as tb1_J0131"
        StrSQL = StrSQL & ",tb1.J0132 as tb1_J0132"
        StrSQL = StrSQL & ",tb1.J0135 as tb1_J0135"
        StrSQL = StrSQL & ",tb1.J0136 as tb1_J0136"
        StrSQL = StrSQL & ",tb1.J0137 as tb1_J0137"
        StrSQL = StrSQL & ",tb1.J0141 as tb1_J0141"
        StrSQL = StrSQL & ",tb1.J0142 as tb1_J0142"
        StrSQL = StrSQL & ",tb1.J0145 as tb1_J0145"
        StrSQL = StrSQL & ",tb1.J0146 as tb1_J0146"
        StrSQL = StrSQL & ",tb1.J0147 as tb1_J0147"
        StrSQL = StrSQL & ",tb1.J0161 as tb1_J0161"
        StrSQL = StrSQL & ",tb1.J0162 as tb1_J0162"
        StrSQL = StrSQL & ",tb1.J0165 as tb1_J0165"
        StrSQL = StrSQL & ",tb1.J0166 as tb1_J0166"
        StrSQL = StrSQL & ",tb1.J0167 as tb1_J0167"
        StrSQL = StrSQL & ",tb1.J0171 as tb1_J0171"
        StrSQL = StrSQL & ",tb1.J0172 as tb1_J0172"
        StrSQL = StrSQL & ",tb1.J0175 as tb1_J0175"
        StrSQL = StrSQL & ",tb1.J0176 as tb1_J0176"
        StrSQL = StrSQL & ",tb1.J0177 as tb1_J0177"
        ' The second group begins with J0001 and covers the remaining J columns. It includes
        ' several, such as J0061 to J0063 and J0181 to J0182, that Data_Check never marks.
        StrSQL = StrSQL & ",tb1.J0001 as tb1_J0001"
        StrSQL = StrSQL & ",tb1.J0013 as tb1_J0013"
        StrSQL = StrSQL & ",tb1.J0018 as tb1_J0018"
        StrSQL = StrSQL & ",tb1.J0019 as tb1_J0019"
        StrSQL = StrSQL & ",tb1.J0021 as tb1_J0021"
        StrSQL = StrSQL & ",tb1.J0022 as tb1_J0022"
        StrSQL = StrSQL & ",tb1.J0023 as tb1_J0023"
        StrSQL = StrSQL & ",tb1.J0025 as tb1_J0025"
        StrSQL = StrSQL & ",tb1.J0026 as tb1_J0026"
        StrSQL = StrSQL & ",tb1.J0027 as tb1_J0027"
        StrSQL = StrSQL & ",tb1.J0028 as tb1_J0028"
        StrSQL = StrSQL & ",tb1.J0029 as tb1_J0029"
        StrSQL = StrSQL & ",tb1.J0033 as tb1_J0033"
        StrSQL = StrSQL & ",tb1.J0038 as tb1_J0038"
        StrSQL = StrSQL & ",tb1.J0039 as tb1_J0039"
        StrSQL = StrSQL & ",tb1.J0041 as tb1_J0041"
        StrSQL = StrSQL & ",tb1.J0042 as tb1_J0042"
        StrSQL = StrSQL & ",tb1.J0043 as tb1_J0043"
        StrSQL = StrSQL & ",tb1.J0045 as tb1_J0045"
        StrSQL = StrSQL & ",tb1.J0046 as tb1_J0046"
        StrSQL = StrSQL & ",tb1.J0047 as tb1_J0047"
        StrSQL = StrSQL & ",tb1.J0048 as tb1_J0048"
        StrSQL = StrSQL & ",tb1.J0049 as tb1_J0049"
        StrSQL = StrSQL & ",tb1.J0053 as tb1_J0053"
        StrSQL = StrSQL & ",tb1.J0058 as tb1_J0058"
        StrSQL = StrSQL & ",tb1.J0059 as tb1_J0059"
        StrSQL = StrSQL & ",tb1.J0061 as tb1_J0061"
        StrSQL = StrSQL & ",tb1.J0062 as tb1_J0062"
        StrSQL = StrSQL & ",tb1.J0063 as tb1_J0063"
        StrSQL = StrSQL & ",tb1.J0073 as tb1_J0073"
        StrSQL = StrSQL & ",tb1.J0078 as tb1_J0078"
        StrSQL = StrSQL & ",tb1.J0079 as tb1_J0079"
        StrSQL = StrSQL & ",tb1.J0081 as tb1_J0081"
        StrSQL = StrSQL & ",tb1.J0082 as tb1_J0082"
        StrSQL = StrSQL & ",tb1.J0083 as tb1_J0083"
        StrSQL = StrSQL & ",tb1.J0085 as tb1_J0085"
        StrSQL = StrSQL & ",tb1.J0086 as tb1_J0086"
        StrSQL = StrSQL & ",tb1.J0088 as tb1_J0088"
        StrSQL = StrSQL & ",tb1.J0089 as tb1_J0089"
        StrSQL = StrSQL & ",tb1.J0093 as tb1_J0093"
        StrSQL = StrSQL & ",tb1.J0098 as tb1_J0098"
        StrSQL = StrSQL & ",tb1.J0099 as tb1_J0099"
        StrSQL = StrSQL & ",tb1.J0101 as tb1_J0101"
        StrSQL = StrSQL & ",tb1.J0102 as tb1_J0102"
        StrSQL = StrSQL & ",tb1.J0103 as tb1_J0103"
        StrSQL = StrSQL & ",tb1.J0105 as tb1_J0105"
        StrSQL = StrSQL & ",tb1.J0106 as tb1_J0106"
        StrSQL = StrSQL & ",tb1.J0108 as tb1_J0108"
        StrSQL = StrSQL & ",tb1.J0109 as tb1_J0109"
        StrSQL = StrSQL & ",tb1.J0113 as tb1_J0113"
        StrSQL = StrSQL & ",tb1.J0118 as tb1_J0118"
        StrSQL = StrSQL & ",tb1.J0119 as tb1_J0119"
        StrSQL = StrSQL & ",tb1.J0121 as tb1_J0121"
        StrSQL = StrSQL & ",tb1.J0122 as tb1_J0122"
        StrSQL = StrSQL & ",tb1.J0123 as tb1_J0123"
        StrSQL = StrSQL & ",tb1.J0133 as tb1_J0133"
        StrSQL = StrSQL & ",tb1.J0138 as tb1_J0138"
        StrSQL = StrSQL & ",tb1.J0139 as tb1_J0139"
        StrSQL = StrSQL & ",tb1.J0143 as tb1_J0143"
        StrSQL = StrSQL & ",tb1.J0148 as tb1_J0148"
        StrSQL = StrSQL & ",tb1.J0149 as tb1_J0149"
        StrSQL = StrSQL & ",tb1.J0151 as tb1_J0151"
        StrSQL = StrSQL & ",tb1.J0152 as tb1_J0152"
        StrSQL = StrSQL & ",tb1.J0163 as tb1_J0163"
        StrSQL = StrSQL & ",tb1.J0168 as tb1_J0168"
        StrSQL = StrSQL & ",tb1.J0169 as tb1_J0169"
        StrSQL = StrSQL & ",tb1.J0173 as tb1_J0173"
        StrSQL = StrSQL & ",tb1.J0178 as tb1_J0178"
        StrSQL = StrSQL & ",tb1.J0179 as tb1_J0179"
        StrSQL = StrSQL & ",tb1.J0181 as tb1_J0181"
        StrSQL = StrSQL & ",tb1.J0182 as tb1_J0182"
        StrSQL = StrSQL & ",tb1.J0191 as tb1_J0191"
        StrSQL = StrSQL & ",tb1.J0192 as tb1_J0192"
        StrSQL = StrSQL & ",tb1.J0193 as tb1_J0193"
        ' UPDCHK is selected together with the data columns and comes back as tb1_UPDCHK.
        StrSQL = StrSQL & ",tb1.UPDCHK as tb1_UPDCHK"
        StrSQL = StrSQL & " from JISY08A as tb1"

        ' NENDO is compared as a quoted string literal, while TCD and HCD are inserted unquoted
        ' through ToString and so are compared as numbers. With gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 13 and
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 5, the clause reads "tb1.TCD = 13 and tb1.HCD = 5 and tb1.HCD between 001
        ' and 887". The literal 001 is the number 1, so only HCD values from 1 to 887 inclusive
        ' can match. With gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 900 the query returns no rows, even when such a row
        ' exists.
        StrSQL = StrSQL & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and  tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and  tb1.HCD between 001 and 887"
        ' The statement ends with a semicolon, so any further clause, such as an ORDER BY, has to
        ' be appended before this line.
        StrSQL = StrSQL & ";"
        Return StrSQL
    End Function


End Class
