' Runs a data check for one record, marks each affected input with CHK or ERR, and builds the
' SELECT text that reads that record from JISY0813. Data_Check copies the page's key values into a
' ClsCheck instance and clears every marker control. It then runs the checker's steps in a fixed
' order and looks up error codes in HJERR. It focuses the first flagged input, stores gikbn1 = 2
' in Session("Param") and opens the error-print page. Sql_Select_Set uses the same gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ values in its WHERE clause.
Imports System.Drawing.Color
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Owin
Imports Microsoft.Owin.Security
Imports System.Data.SqlClient
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Web
Imports System.Web.Security.AntiXss
Imports System.Drawing

Partial Public Class J07031画
    Inherits System.Web.UI.Page

#Region "データチェック(高速化)"                'WebConfig,UserControl20210217"
    ''' <summary>
    ''' Returns True once all lookups have run and the print window has been requested, and False
    ''' only when an exception is caught. True does not mean the data is free of errors: the
    ''' findings reach the user only through the marker controls' text, the focused input and the
    ''' print page.
    ''' </summary>
    Private Function Data_Check() As Boolean

        ' Starts as False because the Catch block never assigns the result, so any caught
        ' exception returns False.
        Data_Check = False

        Dim SC As New ClsCheck

        ' Open is called outside the Try. If it throws, the exception goes straight to the caller
        ' instead of JMsgBox, and the Finally with Close is not reached.
        SC.Open()

        ' These key values are handed to the checker before any of its methods run. The first
        ' three also appear in Sql_Select_Set's WHERE clause; gﾈﾝｹﾞﾂ and gdiv are passed only
        ' here.
        SC.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        SC.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        SC.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        SC.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        SC.gdiv = gdiv

        ' Holds the single input that gets focus. The first block below that finds its code and
        ' sees this still Nothing claims it; if no focusing block fires, it stays Nothing and no
        ' focus is set.
        Dim Focus_Object As TextBox = Nothing

        Try

            ' Every marker is blanked before any lookup, so a mark left by a previous run of this
            ' check does not remain once its error is gone. After this, only the blocks below
            ' write text into these controls.
            J0001MK.Text = ""
            J0011MK.Text = ""
            J0012MK.Text = ""
            J0013MK.Text = ""
            J0017MK.Text = ""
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
            J0037MK.Text = ""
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
            J0057MK.Text = ""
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
            J0137MK.Text = ""
            J0141MK.Text = ""
            J0142MK.Text = ""
            J0143MK.Text = ""
            J0147MK.Text = ""
            J0161MK.Text = ""
            J0162MK.Text = ""
            J0163MK.Text = ""
            J0167MK.Text = ""
            J0171MK.Text = ""
            J0172MK.Text = ""
            J0173MK.Text = ""
            J0177MK.Text = ""
            J0191MK.Text = ""
            J0192MK.Text = ""

            Focus_Object = Nothing

            ' The Exist lookups below read table HJERR, so these four checker calls must come
            ' first and in this order: the two deletes, then J07031CHK(0), then HJERR作(80).
            SC.HJERR削()
            SC.HJERRW削()

            SC.J07031CHK(0)

            Call SC.HJERR作(80)

            ' By its arguments, each Exist call asks whether HJERR holds an ERRCD row for the
            ' given code with 正誤 = '△'. In this first group a hit writes CHK and, if no input is
            ' chosen yet, picks the matching input for focus. Example: with both EJ73127 and
            ' EJ73129 present, J0031MK and J0051MK both show CHK, but J0031 gets focus because its
            ' block runs first.
            If SC.Exist(1, "EJ73125", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0011MK.Text = "CHK"
                If Focus_Object Is Nothing Then
                    Focus_Object = J0011
                End If
            End If
            If SC.Exist(1, "EJ73127", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0031MK.Text = "CHK"
                If Focus_Object Is Nothing Then
                    Focus_Object = J0031
                End If
            End If
            If SC.Exist(1, "EJ73129", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0051MK.Text = "CHK"
                If Focus_Object Is Nothing Then
                    Focus_Object = J0051
                End If
            End If
            If SC.Exist(1, "EJ73144", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0071MK.Text = "CHK"
                If Focus_Object Is Nothing Then
                    Focus_Object = J0071
                End If
            End If
            If SC.Exist(1, "EJ73146", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0091MK.Text = "CHK"
                If Focus_Object Is Nothing Then
                    Focus_Object = J0091
                End If
            End If
            If SC.Exist(1, "EJ73148", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0111MK.Text = "CHK"
                If Focus_Object Is Nothing Then
                    Focus_Object = J0111
                End If
            End If
            If SC.Exist(1, "EJ73155", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0131MK.Text = "CHK"
                If Focus_Object Is Nothing Then
                    Focus_Object = J0131
                End If
            End If
            If SC.Exist(1, "EJ73156", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0141MK.Text = "CHK"
                If Focus_Object Is Nothing Then
                    Focus_Object = J0141
                End If
            End If
            If SC.Exist(1, "EJ73157", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0161MK.Text = "CHK"
                If Focus_Object Is Nothing Then
                    Focus_Object = J0161
                End If
            End If
            If SC.Exist(1, "EJ73158", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0171MK.Text = "CHK"
                If Focus_Object Is Nothing Then
                    Focus_Object = J0171
                End If
            End If

            ' These '△' codes only write CHK and never choose a focus target. When they are the
            ' only hits, no input is focused.
            If SC.Exist(1, "EJ73120", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0013MK.Text = "CHK"
            End If
            If SC.Exist(1, "EJ73121", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0023MK.Text = "CHK"
            End If
            If SC.Exist(1, "EJ73122", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0033MK.Text = "CHK"
            End If
            If SC.Exist(1, "EJ73123", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0043MK.Text = "CHK"
            End If
            If SC.Exist(1, "EJ73124", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0053MK.Text = "CHK"
            End If
            ' EJ73126 and EJ73128 mark J0021MK and J0041MK, which the EJ73168 and EJ73170 blocks
            ' below mark again. The '×' codes EJ73102 and EJ73111 can also overwrite both with
            ' ERR.
            If SC.Exist(1, "EJ73126", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0021MK.Text = "CHK"
            End If
            If SC.Exist(1, "EJ73128", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0041MK.Text = "CHK"
            End If
            If SC.Exist(1, "EJ73151", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0133MK.Text = "CHK"
            End If
            If SC.Exist(1, "EJ73152", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0143MK.Text = "CHK"
            End If
            If SC.Exist(1, "EJ73153", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0163MK.Text = "CHK"
            End If
            If SC.Exist(1, "EJ73154", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0173MK.Text = "CHK"
            End If
            ' EJ73145 and EJ73147 flag J0081MK and J0101MK. EJ73130 and EJ73137 in the '×' group
            ' later replace those marks with ERR.
            If SC.Exist(1, "EJ73145", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0081MK.Text = "CHK"
            End If
            If SC.Exist(1, "EJ73147", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0101MK.Text = "CHK"
            End If

            ' Each code in this group marks a pair of markers. Because the first group has already
            ' run, a pair's input gets focus only if no earlier focusing code hit. Example: with
            ' EJ73125 and EJ73167 both present, focus stays on J0011, although J0012MK is still
            ' set to CHK.
            If SC.Exist(1, "EJ73167", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0011MK.Text = "CHK"
                J0012MK.Text = "CHK"
                If Focus_Object Is Nothing Then
                    Focus_Object = J0012
                End If
            End If
            ' Unlike the other pair blocks, EJ73168 and the later EJ73170 set CHK without choosing
            ' a focus target.
            If SC.Exist(1, "EJ73168", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0021MK.Text = "CHK"
                J0022MK.Text = "CHK"
            End If
            If SC.Exist(1, "EJ73169", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0031MK.Text = "CHK"
                J0032MK.Text = "CHK"
                If Focus_Object Is Nothing Then
                    Focus_Object = J0032
                End If
            End If
            If SC.Exist(1, "EJ73170", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0041MK.Text = "CHK"
                J0042MK.Text = "CHK"
            End If
            If SC.Exist(1, "EJ73171", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0051MK.Text = "CHK"
                J0052MK.Text = "CHK"
                If Focus_Object Is Nothing Then
                    Focus_Object = J0052
                End If
            End If
            If SC.Exist(1, "EJ73177", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0131MK.Text = "CHK"
                J0132MK.Text = "CHK"
                If Focus_Object Is Nothing Then
                    Focus_Object = J0132
                End If
            End If
            If SC.Exist(1, "EJ73178", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0141MK.Text = "CHK"
                J0142MK.Text = "CHK"
                If Focus_Object Is Nothing Then
                    Focus_Object = J0142
                End If
            End If
            If SC.Exist(1, "EJ73179", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0161MK.Text = "CHK"
                J0162MK.Text = "CHK"
                If Focus_Object Is Nothing Then
                    Focus_Object = J0162
                End If
            End If
            If SC.Exist(1, "EJ73180", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0171MK.Text = "CHK"
                J0172MK.Text = "CHK"
                If Focus_Object Is Nothing Then
                    Focus_Object = J0172
                End If
            End If


            ' The '×' group writes ERR and runs after all '△' blocks, so ERR replaces CHK on a
            ' shared marker. Example: EJ73126 sets J0021MK to CHK, then EJ73102 sets it to ERR.
            ' Focus is first-come, so an input picked by an earlier CHK block keeps focus over any
            ' ERR block. This EJ73101 block marks J0001MK and sets no focus.
            If SC.Exist(1, "EJ73101", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0001MK.Text = "ERR"
            End If

            ' EJ73159 and EJ73160 write ERR to the same seven markers and pick the same focus
            ' target, so either code alone gives the same display. Only J0012 can be chosen, and
            ' only when nothing earlier claimed focus.
            If SC.Exist(1, "EJ73159", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0012MK.Text = "ERR"
                J0022MK.Text = "ERR"
                J0032MK.Text = "ERR"
                J0042MK.Text = "ERR"
                J0052MK.Text = "ERR"
                J0162MK.Text = "ERR"
                J0172MK.Text = "ERR"
                If Focus_Object Is Nothing Then
                    Focus_Object = J0012
                End If
            End If
            If SC.Exist(1, "EJ73160", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0012MK.Text = "ERR"
                J0022MK.Text = "ERR"
                J0032MK.Text = "ERR"
                J0042MK.Text = "ERR"
                J0052MK.Text = "ERR"
                J0162MK.Text = "ERR"
                J0172MK.Text = "ERR"
                If Focus_Object Is Nothing Then
                    Focus_Object = J0012
                End If
            End If

            ' EJ73161 and EJ73162 likewise share one target set of nine markers ending in 7 and
            ' fall back to J0017 for focus.
            If SC.Exist(1, "EJ73161", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0017MK.Text = "ERR"
                J0027MK.Text = "ERR"
                J0037MK.Text = "ERR"
                J0047MK.Text = "ERR"
                J0057MK.Text = "ERR"
                J0137MK.Text = "ERR"
                J0147MK.Text = "ERR"
                J0167MK.Text = "ERR"
                J0177MK.Text = "ERR"
                If Focus_Object Is Nothing Then
                    Focus_Object = J0017
                End If
            End If
            If SC.Exist(1, "EJ73162", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0017MK.Text = "ERR"
                J0027MK.Text = "ERR"
                J0037MK.Text = "ERR"
                J0047MK.Text = "ERR"
                J0057MK.Text = "ERR"
                J0137MK.Text = "ERR"
                J0147MK.Text = "ERR"
                J0167MK.Text = "ERR"
                J0177MK.Text = "ERR"
                If Focus_Object Is Nothing Then
                    Focus_Object = J0017
                End If
            End If

            ' EJ73163 and EJ73164 share the five markers J0072MK through J0112MK and fall back to
            ' J0072 for focus.
            If SC.Exist(1, "EJ73163", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0072MK.Text = "ERR"
                J0082MK.Text = "ERR"
                J0092MK.Text = "ERR"
                J0102MK.Text = "ERR"
                J0112MK.Text = "ERR"
                If Focus_Object Is Nothing Then
                    Focus_Object = J0072
                End If
            End If
            If SC.Exist(1, "EJ73164", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0072MK.Text = "ERR"
                J0082MK.Text = "ERR"
                J0092MK.Text = "ERR"
                J0102MK.Text = "ERR"
                J0112MK.Text = "ERR"
                If Focus_Object Is Nothing Then
                    Focus_Object = J0072
                End If
            End If

            ' EJ73165 and EJ73166 both mark J0132MK and J0142MK and fall back to J0132 for focus.
            If SC.Exist(1, "EJ73165", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0132MK.Text = "ERR"
                J0142MK.Text = "ERR"
                If Focus_Object Is Nothing Then
                    Focus_Object = J0132
                End If
            End If
            If SC.Exist(1, "EJ73166", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0132MK.Text = "ERR"
                J0142MK.Text = "ERR"
                If Focus_Object Is Nothing Then
                    Focus_Object = J0132
                End If
            End If

            ' From here each '×' code maps to exactly one marker and never picks a focus target.
            ' These blocks can turn an earlier CHK into ERR but cannot move the cursor.
            If SC.Exist(1, "EJ73102", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0021MK.Text = "ERR"
            End If
            If SC.Exist(1, "EJ73103", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0022MK.Text = "ERR"
            End If
            If SC.Exist(1, "EJ73104", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0023MK.Text = "ERR"
            End If
            If SC.Exist(1, "EJ73106", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0025MK.Text = "ERR"
            End If
            If SC.Exist(1, "EJ73107", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0026MK.Text = "ERR"
            End If
            If SC.Exist(1, "EJ73108", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0027MK.Text = "ERR"
            End If
            If SC.Exist(1, "EJ73109", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0028MK.Text = "ERR"
            End If
            If SC.Exist(1, "EJ73110", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0029MK.Text = "ERR"
            End If
            If SC.Exist(1, "EJ73111", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0041MK.Text = "ERR"
            End If
            If SC.Exist(1, "EJ73112", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0042MK.Text = "ERR"
            End If
            If SC.Exist(1, "EJ73113", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0043MK.Text = "ERR"
            End If
            If SC.Exist(1, "EJ73115", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0045MK.Text = "ERR"
            End If
            If SC.Exist(1, "EJ73116", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0046MK.Text = "ERR"
            End If
            If SC.Exist(1, "EJ73117", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0047MK.Text = "ERR"
            End If
            If SC.Exist(1, "EJ73118", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0048MK.Text = "ERR"
            End If
            If SC.Exist(1, "EJ73119", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0049MK.Text = "ERR"
            End If
            ' EJ73130 through EJ73143 each set one marker in the J008x to J010x range to ERR,
            ' again without focus.
            If SC.Exist(1, "EJ73130", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0081MK.Text = "ERR"
            End If
            If SC.Exist(1, "EJ73131", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0082MK.Text = "ERR"
            End If
            If SC.Exist(1, "EJ73132", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0083MK.Text = "ERR"
            End If
            If SC.Exist(1, "EJ73133", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0085MK.Text = "ERR"
            End If
            If SC.Exist(1, "EJ73134", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0086MK.Text = "ERR"
            End If
            If SC.Exist(1, "EJ73135", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0088MK.Text = "ERR"
            End If
            If SC.Exist(1, "EJ73136", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0089MK.Text = "ERR"
            End If
            If SC.Exist(1, "EJ73137", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0101MK.Text = "ERR"
            End If
            If SC.Exist(1, "EJ73138", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0102MK.Text = "ERR"
            End If
            If SC.Exist(1, "EJ73139", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0103MK.Text = "ERR"
            End If
            If SC.Exist(1, "EJ73140", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0105MK.Text = "ERR"
            End If
            If SC.Exist(1, "EJ73141", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0106MK.Text = "ERR"
            End If
            If SC.Exist(1, "EJ73142", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0108MK.Text = "ERR"
            End If
            If SC.Exist(1, "EJ73143", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0109MK.Text = "ERR"
            End If

            ' EJ73149 and EJ73150 are the only codes that touch J0191MK and J0192MK, and neither
            ' sets focus.
            If SC.Exist(1, "EJ73149", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0191MK.Text = "ERR"
            End If
            If SC.Exist(1, "EJ73150", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0192MK.Text = "ERR"
            End If

            ' Focus is set once, after all lookups, so only the winning input receives it. Calling
            ' Focus for each hit would leave the last hit focused instead of the first.
            If Focus_Object IsNot Nothing Then
                Call Focus_Object.Focus()
            End If


            ' Runs on every successful pass, whether or not any marker was set. gikbn1 is changed
            ' before pm is stored in Session("Param"), and both happen before Window_Open, so the
            ' session entry already holds 2 when the print window is requested.
            pm.gikbn1 = 2
            Session("Param") = pm
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            ' The result is set to True only here, after the print window was requested. The GoTo
            ' leaves the Try, so Finally still runs Close before the label is reached.
            Data_Check = True
            GoTo Data_Check_Ext

        Catch ex As Exception
            ' The exception's message is shown and the result stays False. Markers set before the
            ' failure keep their text, and when the exception comes before Window_Open, no print
            ' window is opened.
            JMsgBox("Data_Check", ex.Message)

        Finally
            ' Close runs on both the normal path and the exception path. It does not run if Open
            ' itself failed, because Open is outside the Try.
            SC.Close()

        End Try

' Both exits meet here, and Exit Function returns the result as it stands: True after the GoTo,
' False after the Catch.
Data_Check_Ext:

        Exit Function

    End Function
#End Region

#Region "SELECT用SQL文作成(高速化)"             'WebConfig,UserControl20210217"
    ''' <summary>
    ''' Only builds and returns the statement text and does not run it. Each call rebuilds the text
    ''' from the current gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ values, so those must be set before
    ''' it is called.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Sql_Select_Set = ""


        ' Replaces the empty default, and each later line appends a leading comma and the next
        ' column.
        Sql_Select_Set = "select "
        ' Every column is aliased as tb1_ plus its name, so readers of the result must use names
        ' such as tb1_J0011 rather than J0011. The list is not in numeric order: the key columns
        ' come first, then a block from J0011 to J0177, then J0001 onward. Any reader that reads
        ' columns by position depends on this exact order.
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
        ' The second block starts again at J0001 and runs up to J0193, holding columns that the
        ' first block leaves out.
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
        Sql_Select_Set += ",tb1.J0063 as tb1_J0063"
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
        Sql_Select_Set += ",tb1.J0123 as tb1_J0123"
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
        ' UPDCHK is selected last, after all J columns, so it is the final column by position.
        Sql_Select_Set += ",tb1.UPDCHK as tb1_UPDCHK"

        ' Only JISY0813 is read, and the alias tb1 is what every column reference and the WHERE
        ' clause use.
        Sql_Select_Set += " from JISY0813 as tb1"

        ' The key values are written straight into the text. NENDO is wrapped in single quotes,
        ' while TCD and HCD are written unquoted. Example: with gﾈﾝﾄﾞ = "X", TCD 13 and HCD 5, the
        ' clause reads "where tb1.NENDO =  'X'  and  tb1.TCD =  13  and  tb1.HCD =  5 and  tb1.HCD
        ' between 001 and 887". The between test means an HCD of 888 returns no row, even though
        ' the equality test alone would match it.
        Sql_Select_Set += "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and  tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" & " and  tb1.HCD between 001 and 887"
        ' Ends the text with a statement terminator, so anything appended afterwards would begin a
        ' new statement rather than extend this one.
        Sql_Select_Set += ";"

    End Function
#End Region

End Class
