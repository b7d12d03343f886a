' Code-behind for a menu page. It shows the prefecture report status from an ODBC log table,
' switches the bulk-process button caption as SEL_ checkboxes change, builds a per-item selection
' array that it stores in the session, and reads an extraction lock flag into the session
' parameter object. Each database routine opens its own connection and releases it in Finally. The
' routines depend on page-level values such as gﾈﾝﾄﾞ, gJizen, 選択数, pm and Psel.
Imports System.Web.UI.WebControls

Partial Public Class JMENU1
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns True when the lookup finishes and False when an exception is shown through JMsgBox.
    ''' In both cases the label has already been set.
    ''' </summary>
    Private Function 県報告状態() As Boolean

        Dim odbcDB As New OdbcDbIf
        Dim cnflg As Boolean = False
        Dim sql As String = ""
        Dim drs As System.Data.Odbc.OdbcDataReader = Nothing
        Dim wHORYU As String = ""


        県報告状態 = False

        Try

            ' The label is set to red "未報告" before any database access, so it keeps that state
            ' when no row is found or the query fails.
            lbl報告.Text = "未報告"
            lbl報告.Style("color") = "#FF0000"

            Call odbcDB.Connect("kokuho", "kokuho", "kokuho", -1)

            ' cnflg becomes True only after Connect returns, so a failed connect skips Disconnect
            ' in Finally.
            cnflg = True

            sql = ""

            sql &= "SELECT 日付 FROM log情報"
            sql &= " WHERE 業務     = '実績報告'"
            sql &= "   AND NENDO    = '" & gﾈﾝﾄﾞ & "'"
            sql &= "   AND 動作内容 = '県への報告（成功）'"
            ' Rows are sorted newest first, so the single Read below picks the latest successful
            ' report for the year.
            sql &= " ORDER BY 日付 DESC"
            drs = odbcDB.ExecuteSql2(sql, -1)

            If drs.HasRows = True Then

                drs.Read()

                wHORYU = drs("日付")

            End If

            ' An empty wHORYU means no row was found. When gJizen is 1 the label shows the 事前提出
            ' prefix, and any other value shows 本提出. A date string that Date.Parse cannot read
            ' throws, which lands in Catch and returns False.
            If wHORYU <> "" Then
                If gJizen = 1 Then
                    lbl報告.Text = "事前提出報告済 " & Date.Parse(wHORYU).ToString("yyyy/MM/dd")
                Else
                    lbl報告.Text = "本提出報告済 " & Date.Parse(wHORYU).ToString("yyyy/MM/dd")
                End If
                lbl報告.Style("color") = "#000000"
            End If


            県報告状態 = True

            ' Exit Function inside Try still runs Finally, so the reader and connection are still
            ' released.
            Exit Function

        Catch ex As Exception

            Call JMsgBox("県報告状態 ", ex.Message)

        Finally

            ' The reader is disposed before the connection is closed.
            If drs IsNot Nothing Then drs.Dispose()

            If cnflg = True Then

                ' DBのクローズ
                Call odbcDB.Disconnect()
                Call odbcDB.Dispose()

            End If

        End Try

    End Function

    '2017.08.09
    Private Sub SEL_CheckedChanged(sender As Object, e As EventArgs) Handles SEL_001.CheckedChanged, SEL_002.CheckedChanged, SEL_003.CheckedChanged, SEL_004.CheckedChanged, SEL_005.CheckedChanged, SEL_006.CheckedChanged, SEL_007.CheckedChanged, SEL_008.CheckedChanged, SEL_009.CheckedChanged, SEL_010.CheckedChanged, SEL_011.CheckedChanged, SEL_012.CheckedChanged, SEL_013.CheckedChanged, SEL_014.CheckedChanged, SEL_015.CheckedChanged, SEL_192.CheckedChanged, SEL_016.CheckedChanged, SEL_030.CheckedChanged, SEL_031.CheckedChanged, SEL_032.CheckedChanged, SEL_033.CheckedChanged, SEL_034.CheckedChanged, SEL_035.CheckedChanged, SEL_036.CheckedChanged, SEL_037.CheckedChanged, SEL_056.CheckedChanged, SEL_057.CheckedChanged, SEL_070.CheckedChanged, SEL_071.CheckedChanged, SEL_072.CheckedChanged, SEL_073.CheckedChanged, SEL_074.CheckedChanged, SEL_075.CheckedChanged, SEL_076.CheckedChanged, SEL_077.CheckedChanged, SEL_078.CheckedChanged, SEL_079.CheckedChanged, SEL_092.CheckedChanged, SEL_093.CheckedChanged, SEL_106.CheckedChanged, SEL_107.CheckedChanged, SEL_108.CheckedChanged, SEL_109.CheckedChanged, SEL_110.CheckedChanged, SEL_111.CheckedChanged, SEL_112.CheckedChanged, SEL_113.CheckedChanged, SEL_114.CheckedChanged, SEL_115.CheckedChanged, SEL_128.CheckedChanged, SEL_129.CheckedChanged, SEL_130.CheckedChanged, SEL_131.CheckedChanged, SEL_132.CheckedChanged, SEL_133.CheckedChanged, SEL_134.CheckedChanged, SEL_135.CheckedChanged, SEL_136.CheckedChanged, SEL_137.CheckedChanged, SEL_138.CheckedChanged, SEL_139.CheckedChanged, SEL_140.CheckedChanged, SEL_141.CheckedChanged, SEL_142.CheckedChanged, SEL_143.CheckedChanged, SEL_144.CheckedChanged, SEL_145.CheckedChanged, SEL_146.CheckedChanged, SEL_147.CheckedChanged, SEL_148.CheckedChanged, SEL_149.CheckedChanged, SEL_150.CheckedChanged, SEL_151.CheckedChanged, SEL_152.CheckedChanged, SEL_153.CheckedChanged, SEL_154.CheckedChanged, SEL_155.CheckedChanged, SEL_156.CheckedChanged, SEL_157.CheckedChanged, SEL_158.CheckedChanged, SEL_159.CheckedChanged, SEL_160.CheckedChanged, SEL_251.CheckedChanged, SEL_252.CheckedChanged, SEL_161.CheckedChanged, SEL_162.CheckedChanged, SEL_163.CheckedChanged, SEL_253.CheckedChanged, SEL_164.CheckedChanged, SEL_165.CheckedChanged, SEL_166.CheckedChanged, SEL_167.CheckedChanged, SEL_168.CheckedChanged, SEL_169.CheckedChanged, SEL_170.CheckedChanged, SEL_171.CheckedChanged, SEL_172.CheckedChanged, SEL_173.CheckedChanged, SEL_174.CheckedChanged, SEL_175.CheckedChanged, SEL_176.CheckedChanged, SEL_177.CheckedChanged, SEL_178.CheckedChanged, SEL_179.CheckedChanged, SEL_180.CheckedChanged, SEL_181.CheckedChanged, SEL_182.CheckedChanged, SEL_183.CheckedChanged, SEL_184.CheckedChanged, SEL_185.CheckedChanged, SEL_186.CheckedChanged, SEL_187.CheckedChanged, SEL_188.CheckedChanged, SEL_189.CheckedChanged, SEL_190.CheckedChanged, SEL_191.CheckedChanged

        ' When any SEL_ box is checked the caption becomes 選択処理, and when none is checked it
        ' becomes 一括処理.
        If SelStatus() = True Then
            一括処理.Text = "選択処理"
        Else
            一括処理.Text = "一括処理"
        End If

    End Sub
    ''' <summary>
    ''' Scans IDs SEL_001 through SEL_ followed by 選択数 in three-digit form. For example, i = 5 gives
    ''' "SEL_005". Missing controls are skipped, and the scan stops at the first checked box.
    ''' </summary>
    Private Function SelStatus() As Boolean

        Dim wSel As Boolean = False

        For i = 1 To 選択数

            If CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox) IsNot Nothing Then

                If CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = True Then
                    wSel = True
                    Exit For
                End If

            End If

        Next

        return wSel

    End Function

    ''' <summary>
    ''' The mode comes from wSel. A value of 0 selects every item, and 999 copies each checkbox
    ''' state. Any other value selects only that index: for example, wSel = 3 gives Sel(3) = 1 and
    ''' every other Sel(i) = 0. Element 0 is never assigned by the loop.
    ''' </summary>
    Private Sub PriSelSet(wSel As Integer)

        For i = 1 To 選択数


            ' The array grows by one each pass, so it ends with an upper bound of 選択数 and keeps
            ' the values already set.
            ReDim Preserve Psel.Sel(i)

            If wSel = 0 Then

                Psel.Sel(i) = 1

            ElseIf wSel = 999 Then  ''▼2019/03/12 メタボ回答状況確認表を印刷するにチェックが入ったら、他のチェックをはずす

                If CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox) IsNot Nothing Then

                    If CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = True Then
                        Psel.Sel(i) = 1
                    Else
                        Psel.Sel(i) = 0
                    End If

                Else

                    ' A checkbox ID with no matching control counts as unselected.
                    Psel.Sel(i) = 0

                End If

            Else

                If i = wSel Then
                    Psel.Sel(i) = 1
                Else
                    Psel.Sel(i) = 0
                End If

            End If

        Next

        ' The array is saved in the session so later requests can read the selection.
        Session("PriSel") = Psel

    End Sub

    ''' <summary>
    ''' 抽出ロック状態
    ''' </summary>
    ''' <returns>1:ロック状態、0:解除状態</returns>
    ''' <remarks></remarks>
    Protected Function SysLock_Get() As Integer

        Dim kokuho As New OdbcDbIf
        Dim k_Reader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim gLog As Integer
        Dim sSql As String = ""
        Dim tmpDate As String = ""


        ' Both flags start unlocked, and only a qualifying lock row changes them.
        gLog = 0


        pm.gLock = 0

        Try

            kokuho.ConnectKyo("klkyo", "kokuho", "kokuho", -1)

            sSql = ""
            sSql &= " select"
            sSql &= " TALBETRA_YM"
            sSql &= " from KLSYSLOCK"
            sSql &= " where TALBETRA = 1"
            sSql &= "   and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ' Single quotes in the user ID are doubled so the value stays inside the SQL string
            ' literal.
            sSql &= "   and HCD = (select HCD from KLUSER where ID = '" & Replace(guserid, "'", "''") & "')"
            sSql &= ";"

            k_Reader = kokuho.ExecuteSql2(sSql, -1)

            ' Only the first returned row is read, and no row means unlocked.
            If k_Reader.HasRows = True Then
                k_Reader.Read()

                If IsDBNull(k_Reader("TALBETRA_YM")) = False Then
                    ' "/01/01" is appended to the stored value so IsDate and Date.Parse can read
                    ' it.
                    tmpDate = k_Reader("TALBETRA_YM") & "/01/01"  ' YYYY/MM形式だったのを対応 2014/06/19
                Else
                    tmpDate = ""
                End If

                ' A null or unparsable TALBETRA_YM leaves extraction unlocked.
                If IsDate(tmpDate) = False Then
                    gLog = 0
                    pm.gLock = 0
                Else

                    ' Locked when the lock date is on or after the year start. For example,
                    ' TALBETRA_YM "2014" gives 2014/01/01, which locks when gﾈﾝﾄﾞ is 2013/04/01.
                    If Date.Parse(tmpDate) >= gﾈﾝﾄﾞ Then    ''▼2017/03/09 指導年月日＝抽出ロックで過去なのにロックがかかっていなかった不具合の対応
                        gLog = 1
                        pm.gLock = 1
                    Else
                        gLog = 0
                        pm.gLock = 0
                    End If

                End If

            Else
                gLog = 0
                pm.gLock = 0
            End If

            ' pm is written back to the session so other requests see the lock state.
            Session("Param") = pm

        Catch ex As Exception

            ' On any error the method reports locked, stores that state, and then shows the
            ' message.
            gLog = 1
            pm.gLock = 1
            Session("Param") = pm
            Call JMsgBox("SysLock_Get ", ex.Message)

        Finally

            If k_Reader IsNot Nothing Then k_Reader.Dispose()

            kokuho.Dispose()
            kokuho.Disconnect()

        End Try

        ' The return value always matches pm.gLock: 1 for locked, 0 for unlocked.
        Return gLog

    End Function

    ''' <summary>
    ''' Per-menu state flags whose meanings are given in the field comments. 選択F is a dynamic array
    ''' that stays Nothing until it is sized with ReDim.
    ''' </summary>
    Private Structure MenuF
        Dim 処理F As Integer  '処理ＦＬＧ   -1=Log取得中,0=未処理,1=処理中,2=処理済
        Dim 県計F As Integer   '県に渡す場合=1
        Dim 複保F As Integer   '複数保険者の場合
        Dim 継続F As String        'データなし＆継続した場合に入る
        Dim 再設F As Integer        '再設定
        Dim 選択F() As Integer      'パネルOR個別選択による 追加(090219)


    End Structure


End Class
