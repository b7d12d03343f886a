' Runs a fixed batch of checks for the values held in the page's g-prefixed fields and marks each
' failing item on the form. It can also compose one query that reads a full row set across five
' joined tables. Data_Check hands those fields to a ClsCheck instance and calls its check routines
' in a fixed order. It then asks Exist about each of 35 codes and sets the matching "ERR" marker,
' a running count and a focus target. Afterwards it shows the count, puts the parameter object in
' session and opens a print window. Sql_Select_Set filters on the same year field and the two
' number fields, so both methods rely on those fields being set first.
Imports System.Web.UI.WebControls

Partial Public Class JT022画61
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Returns True only when the whole Try block finishes, including the print window call. Any
    ''' exception inside the block is shown through JMsgBox and leaves the result False. Markers,
    ''' count and focus are rebuilt on every call rather than carried over.
    ''' </summary>
    Private Function Data_Check() As Boolean
        ' Default result; it stays False on every path that leaves through the Catch block.
        Data_Check = False
        ' A new checker is created on each call and held in a local variable, so the CK object
        ' itself is not shared between calls of Data_Check.
        Dim CK As New ClsCheck()

        ' Open runs before the Try. An exception thrown by Open is therefore not caught by the
        ' Catch below, and the Finally's Close does not run for it; it reaches the caller instead
        ' of JMsgBox.
        CK.Open()
        ' The four selector fields are copied onto the checker before any of its check calls run;
        ' they are the same fields Sql_Select_Set uses for its filter.
        CK.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        CK.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        CK.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        CK.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ

        ' gdiv is handed to the checker as well, though it plays no part in the query filter built
        ' by Sql_Select_Set.
        CK.gdiv = gdiv

        ' Holds the first control whose check fails, in the order the Exist calls are written
        ' below; Nothing means no focus-setting check has failed.
        Dim SetFocusCtrlId As TextBox = Nothing
        ' Counts failed codes, one per Exist that returns True, so it ends between 0 and 35.
        Dim ErrCount As Integer = 0

        Try
            'エラーテキストを削除

            ErrCount = 0


            ' All 35 markers are blanked first, because the checks below only ever set a marker to
            ' "ERR" and never clear one. Without this, a marker from an earlier run would stay
            ' "ERR" after its check passes.
            J11MK.Text = ""
            J12MK.Text = ""
            J14MK.Text = ""
            J301MK.Text = ""
            J302MK.Text = ""
            J311MK.Text = ""
            J312MK.Text = ""
            J314MK.Text = ""
            J321MK.Text = ""
            J322MK.Text = ""
            J401MK.Text = ""
            J402MK.Text = ""
            J404MK.Text = ""
            J411MK.Text = ""
            J412MK.Text = ""
            J491MK.Text = ""
            J492MK.Text = ""
            J494MK.Text = ""
            J501MK.Text = ""
            J502MK.Text = ""
            J1001MK.Text = ""
            J1002MK.Text = ""
            J1004MK.Text = ""
            J1011MK.Text = ""
            J1012MK.Text = ""
            J2001MK.Text = ""
            J2002MK.Text = ""
            J2004MK.Text = ""
            J2011MK.Text = ""
            J2012MK.Text = ""
            J3001MK.Text = ""
            J3002MK.Text = ""
            J3004MK.Text = ""
            J3011MK.Text = ""
            J3012MK.Text = ""

            ' Reset again inside the Try, so the first focus choice below always starts with no
            ' candidate.
            SetFocusCtrlId = Nothing
            ' The checker's routines run in this order before any result is queried: HJERRW削, then
            ' JT22CHK41 with 0, then HJERR作 with 35. Every Exist call comes after all three. The
            ' 35 passed here equals the number of codes, EJB2201 to EJB2235, queried below.
            Call CK.HJERRW削()
            Call CK.JT22CHK41(0)
            Call CK.HJERR作(35)


            ' Each block asks Exist about one code with the same remaining arguments: 1, "HJERR",
            ' "ERRCD" and the filter 正誤 = '×'. A True result sets one marker and adds one to
            ' ErrCount. If no control has been picked yet, it also picks the matching input. The
            ' codes are not checked in numeric order but as 2201–2205, 2226–2230, 2206–2210,
            ' 2231–2235, 2211–2220 and 2221–2225.
            If CK.Exist(1, "EJB2201", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J11MK.Text = "ERR"
                ErrCount += 1
                ' Only the first failing focus-setting block in written order picks the control.
                ' For example, if EJB2202 and EJB2226 both fail, focus goes to J012 and J2001 only
                ' gets its marker.
                If SetFocusCtrlId Is Nothing Then
                    ' Marker J11MK pairs with control J011, and J12MK with J012, each with a zero
                    ' the marker name lacks; the other pairs use identical digits.
                    SetFocusCtrlId = J011
                End If
            End If
            If CK.Exist(1, "EJB2202", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J12MK.Text = "ERR"
                ErrCount += 1
                If SetFocusCtrlId Is Nothing Then
                    SetFocusCtrlId = J012
                End If
            End If
            ' This block, like those for codes 2208, 2213, 2218, 2223, 2228 and 2233, raises the
            ' count and sets a marker but never chooses a focus control. If only these seven fail,
            ' SetFocusCtrlId stays Nothing and no focus is set.
            If CK.Exist(1, "EJB2203", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J14MK.Text = "ERR"
                ErrCount += 1
            End If
            If CK.Exist(1, "EJB2204", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J301MK.Text = "ERR"
                ErrCount += 1
                If SetFocusCtrlId Is Nothing Then
                    SetFocusCtrlId = J301
                End If
            End If
            If CK.Exist(1, "EJB2205", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J302MK.Text = "ERR"
                ErrCount += 1
                If SetFocusCtrlId Is Nothing Then
                    SetFocusCtrlId = J302
                End If
            End If
            ' The J2001–J2012 group is checked before J311–J322 even though its codes are higher.
            ' A failure here therefore takes focus ahead of codes 2206 through 2210.
            If CK.Exist(1, "EJB2226", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J2001MK.Text = "ERR"
                ErrCount += 1
                If SetFocusCtrlId Is Nothing Then
                    SetFocusCtrlId = J2001
                End If
            End If
            If CK.Exist(1, "EJB2227", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J2002MK.Text = "ERR"
                ErrCount += 1
                If SetFocusCtrlId Is Nothing Then
                    SetFocusCtrlId = J2002
                End If
            End If
            If CK.Exist(1, "EJB2228", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J2004MK.Text = "ERR"
                ErrCount += 1
            End If
            If CK.Exist(1, "EJB2229", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J2011MK.Text = "ERR"
                ErrCount += 1
                If SetFocusCtrlId Is Nothing Then
                    SetFocusCtrlId = J2011
                End If
            End If
            If CK.Exist(1, "EJB2230", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J2012MK.Text = "ERR"
                ErrCount += 1
                If SetFocusCtrlId Is Nothing Then
                    SetFocusCtrlId = J2012
                End If
            End If
            ' A focus candidate from this group is picked only if none of codes 2201, 2202, 2204,
            ' 2205, 2226, 2227, 2229 or 2230 failed earlier.
            If CK.Exist(1, "EJB2206", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J311MK.Text = "ERR"
                ErrCount += 1
                If SetFocusCtrlId Is Nothing Then
                    SetFocusCtrlId = J311
                End If
            End If
            If CK.Exist(1, "EJB2207", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J312MK.Text = "ERR"
                ErrCount += 1
                If SetFocusCtrlId Is Nothing Then
                    SetFocusCtrlId = J312
                End If
            End If
            If CK.Exist(1, "EJB2208", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J314MK.Text = "ERR"
                ErrCount += 1
            End If
            If CK.Exist(1, "EJB2209", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J321MK.Text = "ERR"
                ErrCount += 1
                If SetFocusCtrlId Is Nothing Then
                    SetFocusCtrlId = J321
                End If
            End If
            If CK.Exist(1, "EJB2210", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J322MK.Text = "ERR"
                ErrCount += 1
                If SetFocusCtrlId Is Nothing Then
                    SetFocusCtrlId = J322
                End If
            End If
            ' Codes 2231–2235 for the J3001–J3012 group come before codes 2211–2225. When both
            ' fail, these controls win the focus.
            If CK.Exist(1, "EJB2231", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J3001MK.Text = "ERR"
                ErrCount += 1
                If SetFocusCtrlId Is Nothing Then
                    SetFocusCtrlId = J3001
                End If
            End If
            If CK.Exist(1, "EJB2232", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J3002MK.Text = "ERR"
                ErrCount += 1
                If SetFocusCtrlId Is Nothing Then
                    SetFocusCtrlId = J3002
                End If
            End If
            If CK.Exist(1, "EJB2233", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J3004MK.Text = "ERR"
                ErrCount += 1
            End If
            If CK.Exist(1, "EJB2234", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J3011MK.Text = "ERR"
                ErrCount += 1
                If SetFocusCtrlId Is Nothing Then
                    SetFocusCtrlId = J3011
                End If
            End If
            If CK.Exist(1, "EJB2235", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J3012MK.Text = "ERR"
                ErrCount += 1
                If SetFocusCtrlId Is Nothing Then
                    SetFocusCtrlId = J3012
                End If
            End If
            ' Codes 2211–2220 cover the J401 to J502 markers and run in numeric order within this
            ' stretch.
            If CK.Exist(1, "EJB2211", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J401MK.Text = "ERR"
                ErrCount += 1
                If SetFocusCtrlId Is Nothing Then
                    SetFocusCtrlId = J401
                End If
            End If
            If CK.Exist(1, "EJB2212", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J402MK.Text = "ERR"
                ErrCount += 1
                If SetFocusCtrlId Is Nothing Then
                    SetFocusCtrlId = J402
                End If
            End If
            If CK.Exist(1, "EJB2213", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J404MK.Text = "ERR"
                ErrCount += 1
            End If
            If CK.Exist(1, "EJB2214", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J411MK.Text = "ERR"
                ErrCount += 1
                If SetFocusCtrlId Is Nothing Then
                    SetFocusCtrlId = J411
                End If
            End If
            If CK.Exist(1, "EJB2215", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J412MK.Text = "ERR"
                ErrCount += 1
                If SetFocusCtrlId Is Nothing Then
                    SetFocusCtrlId = J412
                End If
            End If
            If CK.Exist(1, "EJB2216", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J491MK.Text = "ERR"
                ErrCount += 1
                If SetFocusCtrlId Is Nothing Then
                    SetFocusCtrlId = J491
                End If
            End If
            If CK.Exist(1, "EJB2217", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J492MK.Text = "ERR"
                ErrCount += 1
                If SetFocusCtrlId Is Nothing Then
                    SetFocusCtrlId = J492
                End If
            End If
            If CK.Exist(1, "EJB2218", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J494MK.Text = "ERR"
                ErrCount += 1
            End If
            If CK.Exist(1, "EJB2219", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J501MK.Text = "ERR"
                ErrCount += 1
                If SetFocusCtrlId Is Nothing Then
                    SetFocusCtrlId = J501
                End If
            End If
            If CK.Exist(1, "EJB2220", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J502MK.Text = "ERR"
                ErrCount += 1
                If SetFocusCtrlId Is Nothing Then
                    SetFocusCtrlId = J502
                End If
            End If
            ' Codes 2221–2225 are checked last. Their controls get focus only when every earlier
            ' focus-setting check passed.
            If CK.Exist(1, "EJB2221", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J1001MK.Text = "ERR"
                ErrCount += 1
                If SetFocusCtrlId Is Nothing Then
                    SetFocusCtrlId = J1001
                End If
            End If
            If CK.Exist(1, "EJB2222", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J1002MK.Text = "ERR"
                ErrCount += 1
                If SetFocusCtrlId Is Nothing Then
                    SetFocusCtrlId = J1002
                End If
            End If
            If CK.Exist(1, "EJB2223", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J1004MK.Text = "ERR"
                ErrCount += 1
            End If
            If CK.Exist(1, "EJB2224", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J1011MK.Text = "ERR"
                ErrCount += 1
                If SetFocusCtrlId Is Nothing Then
                    SetFocusCtrlId = J1011
                End If
            End If
            If CK.Exist(1, "EJB2225", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J1012MK.Text = "ERR"
                ErrCount += 1
                If SetFocusCtrlId Is Nothing Then
                    SetFocusCtrlId = J1012
                End If
            End If
            エラー表示.Visible = True
            エラー数.Text = ErrCount
            ' Focus is set only when a focus-setting check failed. If, say, only codes 2203, 2208
            ' and 2213 fail, the count shows 3 but no control receives focus.
            If SetFocusCtrlId IsNot Nothing Then
                SetFocusCtrlId.Focus()
            End If
            ' gikbn1 is set to 2 and the parameter object is stored under Session("Param") before
            ' Window_Open, so the value is already in the session when that call runs.
            pm.gikbn1 = 2
            Session("Param") = pm
            ' The window is opened on every run that gets this far, including when ErrCount is 0.
            ' The count label is filled in after this call, so if Window_Open throws, that label
            ' keeps its earlier text and the function returns False.
            Call Window_Open("BPRINT.aspx?P=ERR1", "エラー印刷")
            エラー表示.Text = "エラー　" & ErrCount.ToString("#0") & " 件"
            Data_Check = True
        Catch ex As Exception
            ' The exception message is shown under the name "Data_Check" and the function returns
            ' False. Markers already set before the exception stay as they are.
            JMsgBox("Data_Check", ex.Message)
        Finally
            ' Close runs after both the success path and the Catch path, pairing with the Open
            ' call above.
            CK.Close()
        End Try
    End Function

#Region "Sql_Select_Set"
    ''' <summary>
    ''' Builds, without running it, one SELECT over JISKT22 and four companion tables for a single
    ''' year and number pair, and returns it as text ending in a semicolon. Every column is aliased
    ''' with its table prefix, tb1_ to tb5_, which is the name a caller must read it by.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Sql_Select_Set = ""

        Sql_Select_Set = "select "
        ' tb1 supplies NENDO, DIV, STUKI, ETUKI, TCD and HCD, followed by its J columns. Only
        ' tb1's copies of NENDO, TCD and HCD are selected, because the join conditions make the
        ' other tables' copies equal to them.
        Sql_Select_Set &= " tb1.NENDO as tb1_NENDO"
        Sql_Select_Set &= ",tb1.DIV as tb1_DIV"
        Sql_Select_Set &= ",tb1.STUKI as tb1_STUKI"
        Sql_Select_Set &= ",tb1.ETUKI as tb1_ETUKI"
        Sql_Select_Set &= ",tb1.TCD as tb1_TCD"
        Sql_Select_Set &= ",tb1.HCD as tb1_HCD"
        Sql_Select_Set &= ",tb1.J0017 as tb1_J0017"
        Sql_Select_Set &= ",tb1.J0013 as tb1_J0013"
        Sql_Select_Set &= ",tb1.J0012 as tb1_J0012"
        Sql_Select_Set &= ",tb1.J0011 as tb1_J0011"
        Sql_Select_Set &= ",tb1.J0021 as tb1_J0021"
        Sql_Select_Set &= ",tb1.J0031 as tb1_J0031"
        Sql_Select_Set &= ",tb1.J0041 as tb1_J0041"
        Sql_Select_Set &= ",tb1.J0071 as tb1_J0071"
        Sql_Select_Set &= ",tb1.J0023 as tb1_J0023"
        Sql_Select_Set &= ",tb1.J0027 as tb1_J0027"
        Sql_Select_Set &= ",tb1.J0032 as tb1_J0032"
        Sql_Select_Set &= ",tb1.J0033 as tb1_J0033"
        Sql_Select_Set &= ",tb1.J0037 as tb1_J0037"
        Sql_Select_Set &= ",tb1.J0042 as tb1_J0042"
        Sql_Select_Set &= ",tb1.J0043 as tb1_J0043"
        Sql_Select_Set &= ",tb1.J0047 as tb1_J0047"
        Sql_Select_Set &= ",tb1.J0072 as tb1_J0072"
        Sql_Select_Set &= ",tb1.J0073 as tb1_J0073"
        Sql_Select_Set &= ",tb1.J0077 as tb1_J0077"
        Sql_Select_Set &= ",tb1.J0301 as tb1_J0301"
        Sql_Select_Set &= ",tb1.J0302 as tb1_J0302"
        Sql_Select_Set &= ",tb1.J0303 as tb1_J0303"
        Sql_Select_Set &= ",tb1.J0307 as tb1_J0307"
        Sql_Select_Set &= ",tb1.J1261 as tb1_J1261"
        Sql_Select_Set &= ",tb1.J1262 as tb1_J1262"
        Sql_Select_Set &= ",tb1.J1263 as tb1_J1263"
        Sql_Select_Set &= ",tb1.J1267 as tb1_J1267"
        Sql_Select_Set &= ",tb1.J1277 as tb1_J1277"
        Sql_Select_Set &= ",tb1.J1273 as tb1_J1273"
        Sql_Select_Set &= ",tb1.J1272 as tb1_J1272"
        Sql_Select_Set &= ",tb1.J1271 as tb1_J1271"
        Sql_Select_Set &= ",tb1.J1281 as tb1_J1281"
        Sql_Select_Set &= ",tb1.J1282 as tb1_J1282"
        Sql_Select_Set &= ",tb1.J1283 as tb1_J1283"
        Sql_Select_Set &= ",tb1.J1287 as tb1_J1287"
        Sql_Select_Set &= ",tb1.J1297 as tb1_J1297"
        Sql_Select_Set &= ",tb1.J1293 as tb1_J1293"
        Sql_Select_Set &= ",tb1.J1292 as tb1_J1292"
        Sql_Select_Set &= ",tb1.J1291 as tb1_J1291"
        Sql_Select_Set &= ",tb1.J0014 as tb1_J0014"
        Sql_Select_Set &= ",tb1.J0304 as tb1_J0304"
        Sql_Select_Set &= ",tb1.J0024 as tb1_J0024"
        Sql_Select_Set &= ",tb1.J0034 as tb1_J0034"
        Sql_Select_Set &= ",tb1.J1264 as tb1_J1264"
        Sql_Select_Set &= ",tb1.J1274 as tb1_J1274"
        Sql_Select_Set &= ",tb1.J1284 as tb1_J1284"
        Sql_Select_Set &= ",tb1.J1294 as tb1_J1294"
        Sql_Select_Set &= ",tb1.J0044 as tb1_J0044"
        Sql_Select_Set &= ",tb1.J0051 as tb1_J0051"
        Sql_Select_Set &= ",tb1.J0052 as tb1_J0052"
        Sql_Select_Set &= ",tb1.J0053 as tb1_J0053"
        Sql_Select_Set &= ",tb1.J0054 as tb1_J0054"
        Sql_Select_Set &= ",tb1.J0057 as tb1_J0057"
        Sql_Select_Set &= ",tb1.J0074 as tb1_J0074"
        Sql_Select_Set &= ",tb1.J0081 as tb1_J0081"
        Sql_Select_Set &= ",tb1.J0082 as tb1_J0082"
        Sql_Select_Set &= ",tb1.J0083 as tb1_J0083"
        Sql_Select_Set &= ",tb1.J0084 as tb1_J0084"
        Sql_Select_Set &= ",tb1.J0087 as tb1_J0087"
        ' tb2 through tb5 contribute only J columns and, at the end, UPDCHK. The order of these
        ' lines fixes the column order of the result for any reader that goes by position.
        Sql_Select_Set &= ",tb2.J0317 as tb2_J0317"
        Sql_Select_Set &= ",tb2.J0313 as tb2_J0313"
        Sql_Select_Set &= ",tb2.J0312 as tb2_J0312"
        Sql_Select_Set &= ",tb2.J0311 as tb2_J0311"
        Sql_Select_Set &= ",tb2.J0331 as tb2_J0331"
        Sql_Select_Set &= ",tb2.J0361 as tb2_J0361"
        Sql_Select_Set &= ",tb2.J0381 as tb2_J0381"
        Sql_Select_Set &= ",tb2.J0333 as tb2_J0333"
        Sql_Select_Set &= ",tb2.J0337 as tb2_J0337"
        Sql_Select_Set &= ",tb2.J0362 as tb2_J0362"
        Sql_Select_Set &= ",tb2.J0363 as tb2_J0363"
        Sql_Select_Set &= ",tb2.J0367 as tb2_J0367"
        Sql_Select_Set &= ",tb2.J0382 as tb2_J0382"
        Sql_Select_Set &= ",tb2.J0383 as tb2_J0383"
        Sql_Select_Set &= ",tb2.J0387 as tb2_J0387"
        Sql_Select_Set &= ",tb2.J0321 as tb2_J0321"
        Sql_Select_Set &= ",tb2.J0322 as tb2_J0322"
        Sql_Select_Set &= ",tb2.J0323 as tb2_J0323"
        Sql_Select_Set &= ",tb2.J0327 as tb2_J0327"
        Sql_Select_Set &= ",tb2.J3001 as tb2_J3001"
        Sql_Select_Set &= ",tb2.J3002 as tb2_J3002"
        Sql_Select_Set &= ",tb2.J3003 as tb2_J3003"
        Sql_Select_Set &= ",tb2.J3007 as tb2_J3007"
        Sql_Select_Set &= ",tb2.J3011 as tb2_J3011"
        Sql_Select_Set &= ",tb2.J3012 as tb2_J3012"
        Sql_Select_Set &= ",tb2.J3013 as tb2_J3013"
        Sql_Select_Set &= ",tb2.J3017 as tb2_J3017"
        Sql_Select_Set &= ",tb2.J3021 as tb2_J3021"
        Sql_Select_Set &= ",tb2.J3023 as tb2_J3023"
        Sql_Select_Set &= ",tb2.J3027 as tb2_J3027"
        Sql_Select_Set &= ",tb2.J3051 as tb2_J3051"
        Sql_Select_Set &= ",tb2.J3052 as tb2_J3052"
        Sql_Select_Set &= ",tb2.J3053 as tb2_J3053"
        Sql_Select_Set &= ",tb2.J3057 as tb2_J3057"
        Sql_Select_Set &= ",tb2.J3071 as tb2_J3071"
        Sql_Select_Set &= ",tb2.J3072 as tb2_J3072"
        Sql_Select_Set &= ",tb2.J3073 as tb2_J3073"
        Sql_Select_Set &= ",tb2.J3077 as tb2_J3077"
        Sql_Select_Set &= ",tb2.J0314 as tb2_J0314"
        Sql_Select_Set &= ",tb2.J0324 as tb2_J0324"
        Sql_Select_Set &= ",tb2.J0334 as tb2_J0334"
        Sql_Select_Set &= ",tb2.J0364 as tb2_J0364"
        Sql_Select_Set &= ",tb2.J0384 as tb2_J0384"
        Sql_Select_Set &= ",tb2.J0391 as tb2_J0391"
        Sql_Select_Set &= ",tb2.J0392 as tb2_J0392"
        Sql_Select_Set &= ",tb2.J0393 as tb2_J0393"
        Sql_Select_Set &= ",tb2.J0394 as tb2_J0394"
        Sql_Select_Set &= ",tb2.J0397 as tb2_J0397"
        Sql_Select_Set &= ",tb2.J3004 as tb2_J3004"
        Sql_Select_Set &= ",tb2.J3014 as tb2_J3014"
        Sql_Select_Set &= ",tb2.J3024 as tb2_J3024"
        Sql_Select_Set &= ",tb2.J3054 as tb2_J3054"
        Sql_Select_Set &= ",tb2.J3074 as tb2_J3074"
        Sql_Select_Set &= ",tb2.J3081 as tb2_J3081"
        Sql_Select_Set &= ",tb2.J3082 as tb2_J3082"
        Sql_Select_Set &= ",tb2.J3083 as tb2_J3083"
        Sql_Select_Set &= ",tb2.J3084 as tb2_J3084"
        Sql_Select_Set &= ",tb2.J3087 as tb2_J3087"
        ' tb3's columns follow tb2's; a column added or moved here shifts the position of every
        ' later column in the result.
        Sql_Select_Set &= ",tb3.J0407 as tb3_J0407"
        Sql_Select_Set &= ",tb3.J0403 as tb3_J0403"
        Sql_Select_Set &= ",tb3.J0402 as tb3_J0402"
        Sql_Select_Set &= ",tb3.J0401 as tb3_J0401"
        Sql_Select_Set &= ",tb3.J0421 as tb3_J0421"
        Sql_Select_Set &= ",tb3.J0451 as tb3_J0451"
        Sql_Select_Set &= ",tb3.J0471 as tb3_J0471"
        Sql_Select_Set &= ",tb3.J0423 as tb3_J0423"
        Sql_Select_Set &= ",tb3.J0427 as tb3_J0427"
        Sql_Select_Set &= ",tb3.J0452 as tb3_J0452"
        Sql_Select_Set &= ",tb3.J0453 as tb3_J0453"
        Sql_Select_Set &= ",tb3.J0457 as tb3_J0457"
        Sql_Select_Set &= ",tb3.J0472 as tb3_J0472"
        Sql_Select_Set &= ",tb3.J0473 as tb3_J0473"
        Sql_Select_Set &= ",tb3.J0477 as tb3_J0477"
        Sql_Select_Set &= ",tb3.J0411 as tb3_J0411"
        Sql_Select_Set &= ",tb3.J0412 as tb3_J0412"
        Sql_Select_Set &= ",tb3.J0413 as tb3_J0413"
        Sql_Select_Set &= ",tb3.J0417 as tb3_J0417"
        Sql_Select_Set &= ",tb3.J1007 as tb3_J1007"
        Sql_Select_Set &= ",tb3.J1003 as tb3_J1003"
        Sql_Select_Set &= ",tb3.J1002 as tb3_J1002"
        Sql_Select_Set &= ",tb3.J1001 as tb3_J1001"
        Sql_Select_Set &= ",tb3.J1021 as tb3_J1021"
        Sql_Select_Set &= ",tb3.J1051 as tb3_J1051"
        Sql_Select_Set &= ",tb3.J1071 as tb3_J1071"
        Sql_Select_Set &= ",tb3.J1023 as tb3_J1023"
        Sql_Select_Set &= ",tb3.J1027 as tb3_J1027"
        Sql_Select_Set &= ",tb3.J1052 as tb3_J1052"
        Sql_Select_Set &= ",tb3.J1053 as tb3_J1053"
        Sql_Select_Set &= ",tb3.J1057 as tb3_J1057"
        Sql_Select_Set &= ",tb3.J1072 as tb3_J1072"
        Sql_Select_Set &= ",tb3.J1073 as tb3_J1073"
        Sql_Select_Set &= ",tb3.J1077 as tb3_J1077"
        Sql_Select_Set &= ",tb3.J1011 as tb3_J1011"
        Sql_Select_Set &= ",tb3.J1012 as tb3_J1012"
        Sql_Select_Set &= ",tb3.J1013 as tb3_J1013"
        Sql_Select_Set &= ",tb3.J1017 as tb3_J1017"
        Sql_Select_Set &= ",tb3.J0404 as tb3_J0404"
        Sql_Select_Set &= ",tb3.J0414 as tb3_J0414"
        Sql_Select_Set &= ",tb3.J0424 as tb3_J0424"
        Sql_Select_Set &= ",tb3.J0454 as tb3_J0454"
        Sql_Select_Set &= ",tb3.J0474 as tb3_J0474"
        Sql_Select_Set &= ",tb3.J0481 as tb3_J0481"
        Sql_Select_Set &= ",tb3.J0482 as tb3_J0482"
        Sql_Select_Set &= ",tb3.J0483 as tb3_J0483"
        Sql_Select_Set &= ",tb3.J0484 as tb3_J0484"
        Sql_Select_Set &= ",tb3.J0487 as tb3_J0487"
        Sql_Select_Set &= ",tb3.J1004 as tb3_J1004"
        Sql_Select_Set &= ",tb3.J1014 as tb3_J1014"
        Sql_Select_Set &= ",tb3.J1024 as tb3_J1024"
        Sql_Select_Set &= ",tb3.J1054 as tb3_J1054"
        Sql_Select_Set &= ",tb3.J1074 as tb3_J1074"
        Sql_Select_Set &= ",tb3.J1081 as tb3_J1081"
        Sql_Select_Set &= ",tb3.J1082 as tb3_J1082"
        Sql_Select_Set &= ",tb3.J1083 as tb3_J1083"
        Sql_Select_Set &= ",tb3.J1084 as tb3_J1084"
        Sql_Select_Set &= ",tb3.J1087 as tb3_J1087"
        ' tb4's columns come next, then tb5's, each aliased the same way with its own prefix.
        Sql_Select_Set &= ",tb4.J0497 as tb4_J0497"
        Sql_Select_Set &= ",tb4.J0493 as tb4_J0493"
        Sql_Select_Set &= ",tb4.J0492 as tb4_J0492"
        Sql_Select_Set &= ",tb4.J0491 as tb4_J0491"
        Sql_Select_Set &= ",tb4.J0511 as tb4_J0511"
        Sql_Select_Set &= ",tb4.J0541 as tb4_J0541"
        Sql_Select_Set &= ",tb4.J0561 as tb4_J0561"
        Sql_Select_Set &= ",tb4.J0513 as tb4_J0513"
        Sql_Select_Set &= ",tb4.J0517 as tb4_J0517"
        Sql_Select_Set &= ",tb4.J0542 as tb4_J0542"
        Sql_Select_Set &= ",tb4.J0543 as tb4_J0543"
        Sql_Select_Set &= ",tb4.J0547 as tb4_J0547"
        Sql_Select_Set &= ",tb4.J0562 as tb4_J0562"
        Sql_Select_Set &= ",tb4.J0563 as tb4_J0563"
        Sql_Select_Set &= ",tb4.J0567 as tb4_J0567"
        Sql_Select_Set &= ",tb4.J0501 as tb4_J0501"
        Sql_Select_Set &= ",tb4.J0502 as tb4_J0502"
        Sql_Select_Set &= ",tb4.J0503 as tb4_J0503"
        Sql_Select_Set &= ",tb4.J0507 as tb4_J0507"
        Sql_Select_Set &= ",tb4.J0494 as tb4_J0494"
        Sql_Select_Set &= ",tb4.J0504 as tb4_J0504"
        Sql_Select_Set &= ",tb4.J0514 as tb4_J0514"
        Sql_Select_Set &= ",tb4.J0544 as tb4_J0544"
        Sql_Select_Set &= ",tb4.J0564 as tb4_J0564"
        Sql_Select_Set &= ",tb4.J0571 as tb4_J0571"
        Sql_Select_Set &= ",tb4.J0572 as tb4_J0572"
        Sql_Select_Set &= ",tb4.J0573 as tb4_J0573"
        Sql_Select_Set &= ",tb4.J0574 as tb4_J0574"
        Sql_Select_Set &= ",tb4.J0577 as tb4_J0577"
        Sql_Select_Set &= ",tb5.J2001 as tb5_J2001"
        Sql_Select_Set &= ",tb5.J2002 as tb5_J2002"
        Sql_Select_Set &= ",tb5.J2003 as tb5_J2003"
        Sql_Select_Set &= ",tb5.J2007 as tb5_J2007"
        Sql_Select_Set &= ",tb5.J2011 as tb5_J2011"
        Sql_Select_Set &= ",tb5.J2012 as tb5_J2012"
        Sql_Select_Set &= ",tb5.J2013 as tb5_J2013"
        Sql_Select_Set &= ",tb5.J2017 as tb5_J2017"
        Sql_Select_Set &= ",tb5.J2021 as tb5_J2021"
        Sql_Select_Set &= ",tb5.J2023 as tb5_J2023"
        Sql_Select_Set &= ",tb5.J2027 as tb5_J2027"
        Sql_Select_Set &= ",tb5.J2051 as tb5_J2051"
        Sql_Select_Set &= ",tb5.J2052 as tb5_J2052"
        Sql_Select_Set &= ",tb5.J2053 as tb5_J2053"
        Sql_Select_Set &= ",tb5.J2057 as tb5_J2057"
        Sql_Select_Set &= ",tb5.J2071 as tb5_J2071"
        Sql_Select_Set &= ",tb5.J2072 as tb5_J2072"
        Sql_Select_Set &= ",tb5.J2073 as tb5_J2073"
        Sql_Select_Set &= ",tb5.J2077 as tb5_J2077"
        Sql_Select_Set &= ",tb5.J2004 as tb5_J2004"
        Sql_Select_Set &= ",tb5.J2014 as tb5_J2014"
        Sql_Select_Set &= ",tb5.J2024 as tb5_J2024"
        Sql_Select_Set &= ",tb5.J2054 as tb5_J2054"
        Sql_Select_Set &= ",tb5.J2074 as tb5_J2074"
        Sql_Select_Set &= ",tb5.J2081 as tb5_J2081"
        Sql_Select_Set &= ",tb5.J2082 as tb5_J2082"
        Sql_Select_Set &= ",tb5.J2083 as tb5_J2083"
        Sql_Select_Set &= ",tb5.J2084 as tb5_J2084"
        Sql_Select_Set &= ",tb5.J2087 as tb5_J2087"
        ' UPDCHK is present in all five tables. The tbN_ aliases are what keep the five values
        ' apart; without them a reader by name could not tell tb1's UPDCHK from tb5's.
        Sql_Select_Set &= ",tb1.UPDCHK as tb1_UPDCHK"
        Sql_Select_Set &= ",tb2.UPDCHK as tb2_UPDCHK"
        Sql_Select_Set &= ",tb3.UPDCHK as tb3_UPDCHK"
        Sql_Select_Set &= ",tb4.UPDCHK as tb4_UPDCHK"
        Sql_Select_Set &= ",tb5.UPDCHK as tb5_UPDCHK"
        ' Because all four joins are inner, a row comes back only when all five tables hold a row
        ' with the same NENDO, TCD and HCD. If any one table lacks it, the result is empty rather
        ' than partly filled.
        Sql_Select_Set &= " from JISKT22 as tb1"
        ' The quoted pieces joined with & only add spaces. The condition reads tb1.NENDO =
        ' tb2.NENDO and tb1.TCD = tb2.TCD and tb1.HCD = tb2.HCD, and the next three lines repeat
        ' it for tb3, tb4 and tb5.
        Sql_Select_Set &= " inner join JISKT222 as tb2 on tb1.NENDO = " & " tb2.NENDO and tb1.TCD = " & " tb2.TCD and tb1.HCD = " & " tb2.HCD"
        Sql_Select_Set &= " inner join JISKT223 as tb3 on tb1.NENDO = " & " tb3.NENDO and tb1.TCD = " & " tb3.TCD and tb1.HCD = " & " tb3.HCD"
        Sql_Select_Set &= " inner join JISKT224 as tb4 on tb1.NENDO = " & " tb4.NENDO and tb1.TCD = " & " tb4.TCD and tb1.HCD = " & " tb4.HCD"
        Sql_Select_Set &= " inner join JISKT225 as tb5 on tb1.NENDO = " & " tb5.NENDO and tb1.TCD = " & " tb5.TCD and tb1.HCD = " & " tb5.HCD"
        ' gﾈﾝﾄﾞ is placed inside single quotes, while the two number fields go in bare through
        ' ToString, so they must produce numeric text. With gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 13 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ =
        ' 4567, the clause ends "tb1.TCD =  13   and   tb1.HCD =  4567". An empty value would
        ' leave a comparison with no right-hand side. The & "" pieces add nothing.
        Sql_Select_Set &= "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "'" & "   and   tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" & "   and   tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        ' The semicolon ends the single statement. The filter names only tb1's keys, and the joins
        ' carry that restriction over to the other four tables.
        Sql_Select_Set &= ";"

    End Function
#End Region

End Class
