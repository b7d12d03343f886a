' Reacts to the page's SEL_ checkboxes, records which items are chosen, and reads the year lock
' for the current user. Ticking or clearing any wired checkbox calls SelStatus, which scans
' SEL_001 up to 選択数 and switches the 一括処理 button label between batch and selected processing.
' PriSelSet turns an all, from-layout or single-item choice into a flag array in Psel and stores
' it in Session("PriSel"). SysLock_Get looks up the locked year in KLSYSLOCK, sets pm.gLock and
' returns the same 0 or 1 value, writing pm to Session("Param") when the query succeeds.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.Security.AntiXss

Partial Public Class JMENU2
    Inherits System.Web.UI.Page

    '起動パラメータ

    Private Sub SEL_CheckedChanged(sender As Object, e As EventArgs) Handles SEL_001.CheckedChanged, SEL_002.CheckedChanged, SEL_003.CheckedChanged, SEL_004.CheckedChanged, SEL_005.CheckedChanged, SEL_006.CheckedChanged, SEL_007.CheckedChanged, SEL_008.CheckedChanged, SEL_009.CheckedChanged, SEL_010.CheckedChanged, SEL_011.CheckedChanged, SEL_012.CheckedChanged, SEL_013.CheckedChanged, SEL_014.CheckedChanged, SEL_015.CheckedChanged, SEL_192.CheckedChanged, SEL_016.CheckedChanged, SEL_030.CheckedChanged, SEL_031.CheckedChanged, SEL_032.CheckedChanged, SEL_033.CheckedChanged, SEL_034.CheckedChanged, SEL_035.CheckedChanged, SEL_036.CheckedChanged, SEL_037.CheckedChanged, SEL_056.CheckedChanged, SEL_057.CheckedChanged, SEL_070.CheckedChanged, SEL_071.CheckedChanged, SEL_072.CheckedChanged, SEL_073.CheckedChanged, SEL_074.CheckedChanged, SEL_075.CheckedChanged, SEL_076.CheckedChanged, SEL_077.CheckedChanged, SEL_078.CheckedChanged, SEL_079.CheckedChanged, SEL_092.CheckedChanged, SEL_093.CheckedChanged, SEL_106.CheckedChanged, SEL_107.CheckedChanged, SEL_108.CheckedChanged, SEL_109.CheckedChanged, SEL_110.CheckedChanged, SEL_111.CheckedChanged, SEL_112.CheckedChanged, SEL_113.CheckedChanged, SEL_114.CheckedChanged, SEL_115.CheckedChanged, SEL_128.CheckedChanged, SEL_129.CheckedChanged, SEL_130.CheckedChanged, SEL_131.CheckedChanged, SEL_132.CheckedChanged, SEL_133.CheckedChanged, SEL_134.CheckedChanged, SEL_135.CheckedChanged, SEL_136.CheckedChanged, SEL_137.CheckedChanged, SEL_138.CheckedChanged, SEL_139.CheckedChanged, SEL_140.CheckedChanged, SEL_141.CheckedChanged, SEL_142.CheckedChanged, SEL_143.CheckedChanged, SEL_144.CheckedChanged, SEL_145.CheckedChanged, SEL_146.CheckedChanged, SEL_147.CheckedChanged, SEL_148.CheckedChanged, SEL_149.CheckedChanged, SEL_150.CheckedChanged, SEL_151.CheckedChanged, SEL_152.CheckedChanged, SEL_153.CheckedChanged, SEL_154.CheckedChanged, SEL_155.CheckedChanged, SEL_156.CheckedChanged, SEL_157.CheckedChanged, SEL_158.CheckedChanged, SEL_159.CheckedChanged, SEL_160.CheckedChanged, SEL_251.CheckedChanged, SEL_252.CheckedChanged, SEL_161.CheckedChanged, SEL_162.CheckedChanged, SEL_163.CheckedChanged, SEL_253.CheckedChanged, SEL_164.CheckedChanged, SEL_165.CheckedChanged, SEL_166.CheckedChanged, SEL_167.CheckedChanged, SEL_168.CheckedChanged, SEL_169.CheckedChanged, SEL_170.CheckedChanged, SEL_171.CheckedChanged, SEL_172.CheckedChanged, SEL_173.CheckedChanged, SEL_174.CheckedChanged, SEL_175.CheckedChanged, SEL_176.CheckedChanged, SEL_177.CheckedChanged, SEL_178.CheckedChanged, SEL_179.CheckedChanged, SEL_180.CheckedChanged, SEL_181.CheckedChanged, SEL_182.CheckedChanged, SEL_183.CheckedChanged, SEL_184.CheckedChanged, SEL_185.CheckedChanged, SEL_186.CheckedChanged, SEL_187.CheckedChanged, SEL_188.CheckedChanged, SEL_189.CheckedChanged, SEL_190.CheckedChanged, SEL_191.CheckedChanged

        ' The label depends only on whether at least one box in the whole range is ticked, not on
        ' which box raised the event.
        If SelStatus() = True Then
            一括処理.Text = "選択処理"
        Else
            一括処理.Text = "一括処理"
        End If
    End Sub

    ''' <summary>
    ''' Returns True as soon as one existing SEL_ checkbox is checked. Numbers with no matching
    ''' control on the page are skipped, and a 選択数 of zero gives False.
    ''' </summary>
    Private Function SelStatus() As Boolean
        Dim wFind As Boolean = False
        For i As Integer = 1 To 選択数
            If DirectCast(Page.FindControl("SEL_" & i.ToString("000")), CheckBox) IsNot Nothing AndAlso
                DirectCast(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = True Then
                wFind = True
                Exit For
            End If
        Next
        Return wFind
    End Function


    ''' <summary>
    ''' wSel selects the mode: 0 marks every item, 999 copies the checkboxes, and any other value
    ''' marks only that item number. With 選択数 = 5 and wSel = 3, Sel(1) to Sel(5) become 0, 0, 1, 0,
    ''' 0.
    ''' </summary>
    Private Sub PriSelSet(ByVal wSel As Integer)
        If wSel = 0 Then
            'すべて選択
            For i As Integer = 1 To 選択数
                ' Growing the array one step per pass leaves its upper bound at 選択数 after the
                ' loop. Index 0 is never written here.
                ReDim Preserve Psel.Sel(i)
                Psel.Sel(i) = 1
            Next
        ElseIf wSel = 999 Then
            'レイアウト上選択されている項目を埋める
            For i As Integer = 1 To 選択数
                ReDim Preserve Psel.Sel(i)
                ' An item whose checkbox is not on the page is stored as 0, the same as an
                ' unticked box.
                If DirectCast(Page.FindControl("SEL_" & i.ToString("000")), CheckBox) IsNot Nothing Then
                    If DirectCast(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked = True Then
                        Psel.Sel(i) = 1
                    Else
                        Psel.Sel(i) = 0
                    End If
                Else
                    Psel.Sel(i) = 0
                End If
            Next
        Else
            'クリックした項目のみセットする
            For i As Integer = 1 To 選択数
                ReDim Preserve Psel.Sel(i)
                ' A wSel outside 1 to 選択数 matches nothing, so every flag ends up 0.
                If i = wSel Then
                    Psel.Sel(i) = 1
                Else
                    Psel.Sel(i) = 0
                End If
            Next
        End If
        Session("PriSel") = Psel
    End Sub

    ''' <summary>
    ''' システムロックを取得
    ''' </summary>
    Protected Function SysLock_Get() As Integer
        Dim cn As New OdbcDbIf
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim wlock As String = ""
        Dim wRetc As New Integer

        wRetc = 0
        ' The lock is reset before the query. A missing row or a null value therefore leaves
        ' the year unlocked and returns 0, and an exception leaves it locked and returns 1.
        pm.gLock = 0
        Try

            cn.ConnectKyo("klkyo", "kokuho", "DB_PASSWORD", -1)

            sql = ""
            sql += " select"
            sql += " TALBETRA_YM"
            sql += " from KLSYSLOCK"
            sql += " where TALBETRA = 1"
            sql += "   and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ' The user's HCD comes from KLUSER. If no user row matches, the subquery yields null,
            ' no lock row is found and the year stays unlocked.
            sql += "   and HCD = (select HCD from KLUSER where ID = '" & Replace(guserid, "'", "''") & "')"
            sql += ";"
            dr = cn.ExecuteSql2(sql, -1)
            ' Only the first returned row is considered.
            If dr.HasRows AndAlso dr.Read() Then
                If Not IsDBNull(dr("TALBETRA_YM")) Then
                    ' TALBETRA_YM is turned into January 1st of that year, for example "2020" becomes
                    ' "2020/01/01". A value that already holds a month no longer forms a date.
                    wlock = dr("TALBETRA_YM") & "/01/01"
                Else
                    wlock = ""
                End If
                If Not IsDate(wlock) Then
                    wRetc = 0
                    pm.gLock = 0
                ElseIf Date.Parse(wlock) >= gﾈﾝﾄﾞ Then
                    wRetc = 1
                    pm.gLock = 1
                Else
                    wRetc = 0
                    pm.gLock = 0
                End If
            Else
                wRetc = 0
                pm.gLock = 0
            End If
            ' Only the path without an exception stores pm back into the session. The catch block
            ' changes pm.gLock alone.
            Session("Param") = pm

        Catch ex As Exception
            wRetc = 1
            pm.gLock = 1

        Finally
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
            cn.Dispose()
            cn.Disconnect()
        End Try

        Return wRetc
    End Function

    ''メニュー処理状況
    Private Structure MenuF
        Public 処理F As Integer
        Public 県計F As Integer
        Public 複保F As Integer
        Public 継続F As String
        Public 再設F As Integer
        ''' <summary>
        ''' Declared without bounds, so the array is Nothing in a new MenuF until it is sized with
        ''' ReDim, and copying a MenuF copies only the array reference.
        ''' </summary>
        Public 選択F() As Integer
    End Structure

End Class
