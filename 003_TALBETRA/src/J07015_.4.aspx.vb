' Runs the server-side checks for this page and turns each reported check code into a CHK or ERR
' mark in the marker text box beside the matching input. Data_Check copies the page's
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, gﾈﾝﾄﾞ and gdiv values into a ClsCheck instance and runs
' its delete and check calls. It then asks that instance once per code whether a '△' or '×' row
' exists, sets marks and focus, and opens the error print window. Sql_Select_Set returns a single
' SQL statement over JISY082, filtered by the same gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ values
' that the check is given.
Imports System.Data.OleDb
Imports System.Web.UI.WebControls
Partial Public Class J07015画
    Inherits System.Web.UI.Page

#Region "チェック処理"
    ''' <summary>
    ''' Returns False when anything inside the Try throws, because of the False assigned at entry.
    ''' Returns True once the marks are set and the print window is requested, so True means the
    ''' check ran, not that no ERR or CHK mark was set.
    ''' </summary>
    Private Function Data_Check() As Boolean
        Data_Check = False
        Dim C As New ClsCheck
        ' C is opened before its properties and check calls are used, and the Finally block closes
        ' it both after a normal return and after a caught exception.
        C.Open()
        'インスタンス名.Property名で、各ClsCheck内のPublic Property宣言を設定できる。
        '（以下は、ClsCheck内に現在の事業所、年月を保持するための記述である）
        C.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        C.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        C.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        C.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        ' All five values are set on C here, before any of its delete or check calls below run.
        C.gdiv = gdiv
        ' Holds the first input box whose warning code was found. It stays Nothing when no
        ' focus-setting code is present, and then no focus call is made.
        Dim objFocus As TextBox = Nothing
        Try
            ' Every marker that the lookups below can write is blanked first, so a mark from an
            ' earlier postback does not survive once its code is no longer reported.
            J0001MK.Text = "" : J0011MK.Text = "" : J0012MK.Text = "" : J0013MK.Text = ""
            J0021MK.Text = "" : J0022MK.Text = "" : J0023MK.Text = "" : J0025MK.Text = ""
            J0026MK.Text = "" : J0027MK.Text = "" : J0028MK.Text = "" : J0029MK.Text = ""
            J0031MK.Text = "" : J0032MK.Text = "" : J0033MK.Text = ""
            J0041MK.Text = "" : J0042MK.Text = "" : J0043MK.Text = "" : J0045MK.Text = ""
            J0046MK.Text = "" : J0047MK.Text = "" : J0048MK.Text = "" : J0049MK.Text = ""
            J0051MK.Text = "" : J0052MK.Text = "" : J0053MK.Text = ""
            J0071MK.Text = "" : J0072MK.Text = "" : J0073MK.Text = ""
            J0081MK.Text = "" : J0082MK.Text = "" : J0083MK.Text = "" : J0085MK.Text = ""
            J0086MK.Text = "" : J0088MK.Text = "" : J0089MK.Text = ""
            J0091MK.Text = "" : J0092MK.Text = "" : J0093MK.Text = ""
            J0101MK.Text = "" : J0102MK.Text = "" : J0103MK.Text = "" : J0105MK.Text = ""
            J0106MK.Text = "" : J0108MK.Text = "" : J0109MK.Text = ""
            J0111MK.Text = "" : J0112MK.Text = "" : J0113MK.Text = ""
            J0131MK.Text = "" : J0132MK.Text = "" : J0133MK.Text = ""
            J0141MK.Text = "" : J0142MK.Text = "" : J0143MK.Text = ""
            J0161MK.Text = "" : J0162MK.Text = "" : J0163MK.Text = ""
            J0171MK.Text = "" : J0172MK.Text = "" : J0173MK.Text = ""
            J0191MK.Text = "" : J0192MK.Text = ""

            objFocus = Nothing
            ' The two delete calls, J07015CHK(0) and HJERR作(80) run in this order before any
            ' lookup, because each Exist call below names the HJERR table as it stands after these
            ' calls.
            C.HJERR削()
            C.HJERRW削()
            C.J07015CHK(0)
            C.HJERR作(80)

            ' Warning codes ('△') for the first field of each group: each one sets CHK and offers
            ' its input box for focus. objFocus is replaced only while it is still Nothing, so the
            ' first hit in this order wins. Example: with EJ71529 and EJ71546 both present, J0051
            ' keeps focus and J0091 only gets its mark.
            If C.Exist(1, "EJ71525", "HJERR", "ERRCD", "正誤 = '△' ") = True Then _
               J0011MK.Text = "CHK" : If objFocus Is Nothing = True Then : objFocus = J0011 : End If
            If C.Exist(1, "EJ71527", "HJERR", "ERRCD", "正誤 = '△' ") = True Then _
               J0031MK.Text = "CHK" : If objFocus Is Nothing = True Then : objFocus = J0031 : End If
            If C.Exist(1, "EJ71529", "HJERR", "ERRCD", "正誤 = '△' ") = True Then _
               J0051MK.Text = "CHK" : If objFocus Is Nothing = True Then : objFocus = J0051 : End If
            If C.Exist(1, "EJ71544", "HJERR", "ERRCD", "正誤 = '△' ") = True Then _
               J0071MK.Text = "CHK" : If objFocus Is Nothing = True Then : objFocus = J0071 : End If
            If C.Exist(1, "EJ71546", "HJERR", "ERRCD", "正誤 = '△' ") = True Then _
               J0091MK.Text = "CHK" : If objFocus Is Nothing = True Then : objFocus = J0091 : End If
            If C.Exist(1, "EJ71548", "HJERR", "ERRCD", "正誤 = '△' ") = True Then _
               J0111MK.Text = "CHK" : If objFocus Is Nothing = True Then : objFocus = J0111 : End If
            If C.Exist(1, "EJ71555", "HJERR", "ERRCD", "正誤 = '△' ") = True Then _
               J0131MK.Text = "CHK" : If objFocus Is Nothing = True Then : objFocus = J0131 : End If
            If C.Exist(1, "EJ71556", "HJERR", "ERRCD", "正誤 = '△' ") = True Then _
               J0141MK.Text = "CHK" : If objFocus Is Nothing = True Then : objFocus = J0141 : End If
            If C.Exist(1, "EJ71557", "HJERR", "ERRCD", "正誤 = '△' ") = True Then _
               J0161MK.Text = "CHK" : If objFocus Is Nothing = True Then : objFocus = J0161 : End If
            If C.Exist(1, "EJ71558", "HJERR", "ERRCD", "正誤 = '△' ") = True Then _
               J0171MK.Text = "CHK" : If objFocus Is Nothing = True Then : objFocus = J0171 : End If

            ' These warnings set a mark but never touch objFocus, so they cannot move the cursor
            ' even when no focus-setting warning fired.
            If C.Exist(1, "EJ71520", "HJERR", "ERRCD", "正誤 = '△' ") = True Then _
               J0013MK.Text = "CHK"
            If C.Exist(1, "EJ71521", "HJERR", "ERRCD", "正誤 = '△' ") = True Then _
               J0023MK.Text = "CHK"
            If C.Exist(1, "EJ71522", "HJERR", "ERRCD", "正誤 = '△' ") = True Then _
               J0033MK.Text = "CHK"
            If C.Exist(1, "EJ71523", "HJERR", "ERRCD", "正誤 = '△' ") = True Then _
               J0043MK.Text = "CHK"
            If C.Exist(1, "EJ71524", "HJERR", "ERRCD", "正誤 = '△' ") = True Then _
               J0053MK.Text = "CHK"
            If C.Exist(1, "EJ71526", "HJERR", "ERRCD", "正誤 = '△' ") = True Then _
               J0021MK.Text = "CHK"
            If C.Exist(1, "EJ71528", "HJERR", "ERRCD", "正誤 = '△' ") = True Then _
               J0041MK.Text = "CHK"

            If C.Exist(1, "EJ71551", "HJERR", "ERRCD", "正誤 = '△' ") = True Then _
               J0133MK.Text = "CHK"
            If C.Exist(1, "EJ71552", "HJERR", "ERRCD", "正誤 = '△' ") = True Then _
               J0143MK.Text = "CHK"
            If C.Exist(1, "EJ71553", "HJERR", "ERRCD", "正誤 = '△' ") = True Then _
               J0163MK.Text = "CHK"
            If C.Exist(1, "EJ71554", "HJERR", "ERRCD", "正誤 = '△' ") = True Then _
               J0173MK.Text = "CHK"

            ' EJ71545 and EJ71547 mark J0081MK and J0101MK with CHK. The '×' block below can later
            ' overwrite either marker with ERR.
            If C.Exist(1, "EJ71545", "HJERR", "ERRCD", "正誤 = '△' ") = True Then _
               J0081MK.Text = "CHK"
            If C.Exist(1, "EJ71547", "HJERR", "ERRCD", "正誤 = '△' ") = True Then _
               J0101MK.Text = "CHK"

            ' Paired warnings mark two adjacent markers. EJ71568 and EJ71570 only set marks, while
            ' the other pairs offer the second box for focus, which loses to any earlier hit.
            ' Example: EJ71525 and EJ71567 together leave focus on J0011, not J0012.
            If C.Exist(1, "EJ71567", "HJERR", "ERRCD", "正誤 = '△' ") = True Then _
               J0011MK.Text = "CHK" : J0012MK.Text = "CHK" : If objFocus Is Nothing = True Then : objFocus = J0012 : End If
            If C.Exist(1, "EJ71568", "HJERR", "ERRCD", "正誤 = '△' ") = True Then _
               J0021MK.Text = "CHK" : J0022MK.Text = "CHK"
            If C.Exist(1, "EJ71569", "HJERR", "ERRCD", "正誤 = '△' ") = True Then _
               J0031MK.Text = "CHK" : J0032MK.Text = "CHK" : If objFocus Is Nothing = True Then : objFocus = J0032 : End If
            If C.Exist(1, "EJ71570", "HJERR", "ERRCD", "正誤 = '△' ") = True Then _
               J0041MK.Text = "CHK" : J0042MK.Text = "CHK"
            If C.Exist(1, "EJ71571", "HJERR", "ERRCD", "正誤 = '△' ") = True Then _
               J0051MK.Text = "CHK" : J0052MK.Text = "CHK" : If objFocus Is Nothing = True Then : objFocus = J0052 : End If
            If C.Exist(1, "EJ71577", "HJERR", "ERRCD", "正誤 = '△' ") = True Then _
               J0131MK.Text = "CHK" : J0132MK.Text = "CHK" : If objFocus Is Nothing = True Then : objFocus = J0132 : End If
            If C.Exist(1, "EJ71578", "HJERR", "ERRCD", "正誤 = '△' ") = True Then _
               J0141MK.Text = "CHK" : J0142MK.Text = "CHK" : If objFocus Is Nothing = True Then : objFocus = J0142 : End If
            If C.Exist(1, "EJ71579", "HJERR", "ERRCD", "正誤 = '△' ") = True Then _
               J0161MK.Text = "CHK" : J0162MK.Text = "CHK" : If objFocus Is Nothing = True Then : objFocus = J0162 : End If
            If C.Exist(1, "EJ71580", "HJERR", "ERRCD", "正誤 = '△' ") = True Then _
               J0171MK.Text = "CHK" : J0172MK.Text = "CHK" : If objFocus Is Nothing = True Then : objFocus = J0172 : End If

            ' Error codes ('×') are checked after all warnings, so ERR replaces CHK on a shared
            ' marker. Example: EJ71568 sets J0021MK and J0022MK to CHK; if EJ71502 is also
            ' present, J0021MK ends as ERR while J0022MK stays CHK unless EJ71503 is present too.
            If C.Exist(1, "EJ71501", "HJERR", "ERRCD", "正誤 = '×' ") = True Then _
               J0001MK.Text = "ERR"
            If C.Exist(1, "EJ71502", "HJERR", "ERRCD", "正誤 = '×' ") = True Then _
               J0021MK.Text = "ERR"
            If C.Exist(1, "EJ71503", "HJERR", "ERRCD", "正誤 = '×' ") = True Then _
               J0022MK.Text = "ERR"
            If C.Exist(1, "EJ71504", "HJERR", "ERRCD", "正誤 = '×' ") = True Then _
               J0023MK.Text = "ERR"
            If C.Exist(1, "EJ71506", "HJERR", "ERRCD", "正誤 = '×' ") = True Then _
               J0025MK.Text = "ERR"
            If C.Exist(1, "EJ71507", "HJERR", "ERRCD", "正誤 = '×' ") = True Then _
               J0026MK.Text = "ERR"
            If C.Exist(1, "EJ71508", "HJERR", "ERRCD", "正誤 = '×' ") = True Then _
               J0027MK.Text = "ERR"
            If C.Exist(1, "EJ71509", "HJERR", "ERRCD", "正誤 = '×' ") = True Then _
               J0028MK.Text = "ERR"
            If C.Exist(1, "EJ71510", "HJERR", "ERRCD", "正誤 = '×' ") = True Then _
               J0029MK.Text = "ERR"

            ' None of the '×' checks assigns objFocus, so a run that finds only errors leaves
            ' focus unset by this method.
            If C.Exist(1, "EJ71511", "HJERR", "ERRCD", "正誤 = '×' ") = True Then _
               J0041MK.Text = "ERR"
            If C.Exist(1, "EJ71512", "HJERR", "ERRCD", "正誤 = '×' ") = True Then _
               J0042MK.Text = "ERR"
            If C.Exist(1, "EJ71513", "HJERR", "ERRCD", "正誤 = '×' ") = True Then _
               J0043MK.Text = "ERR"
            If C.Exist(1, "EJ71515", "HJERR", "ERRCD", "正誤 = '×' ") = True Then _
               J0045MK.Text = "ERR"
            If C.Exist(1, "EJ71516", "HJERR", "ERRCD", "正誤 = '×' ") = True Then _
               J0046MK.Text = "ERR"
            If C.Exist(1, "EJ71517", "HJERR", "ERRCD", "正誤 = '×' ") = True Then _
               J0047MK.Text = "ERR"
            If C.Exist(1, "EJ71518", "HJERR", "ERRCD", "正誤 = '×' ") = True Then _
               J0048MK.Text = "ERR"
            If C.Exist(1, "EJ71519", "HJERR", "ERRCD", "正誤 = '×' ") = True Then _
               J0049MK.Text = "ERR"

            ' EJ71530 and EJ71537 land on J0081MK and J0101MK, which may already hold CHK from
            ' EJ71545 or EJ71547. ERR wins because these checks come later.
            If C.Exist(1, "EJ71530", "HJERR", "ERRCD", "正誤 = '×' ") = True Then _
               J0081MK.Text = "ERR"
            If C.Exist(1, "EJ71531", "HJERR", "ERRCD", "正誤 = '×' ") = True Then _
               J0082MK.Text = "ERR"
            If C.Exist(1, "EJ71532", "HJERR", "ERRCD", "正誤 = '×' ") = True Then _
               J0083MK.Text = "ERR"
            If C.Exist(1, "EJ71533", "HJERR", "ERRCD", "正誤 = '×' ") = True Then _
               J0085MK.Text = "ERR"
            If C.Exist(1, "EJ71534", "HJERR", "ERRCD", "正誤 = '×' ") = True Then _
               J0086MK.Text = "ERR"
            If C.Exist(1, "EJ71535", "HJERR", "ERRCD", "正誤 = '×' ") = True Then _
               J0088MK.Text = "ERR"
            If C.Exist(1, "EJ71536", "HJERR", "ERRCD", "正誤 = '×' ") = True Then _
               J0089MK.Text = "ERR"

            If C.Exist(1, "EJ71537", "HJERR", "ERRCD", "正誤 = '×' ") = True Then _
               J0101MK.Text = "ERR"
            If C.Exist(1, "EJ71538", "HJERR", "ERRCD", "正誤 = '×' ") = True Then _
               J0102MK.Text = "ERR"
            If C.Exist(1, "EJ71539", "HJERR", "ERRCD", "正誤 = '×' ") = True Then _
               J0103MK.Text = "ERR"
            If C.Exist(1, "EJ71540", "HJERR", "ERRCD", "正誤 = '×' ") = True Then _
               J0105MK.Text = "ERR"
            If C.Exist(1, "EJ71541", "HJERR", "ERRCD", "正誤 = '×' ") = True Then _
               J0106MK.Text = "ERR"
            If C.Exist(1, "EJ71542", "HJERR", "ERRCD", "正誤 = '×' ") = True Then _
               J0108MK.Text = "ERR"
            If C.Exist(1, "EJ71543", "HJERR", "ERRCD", "正誤 = '×' ") = True Then _
               J0109MK.Text = "ERR"

            If C.Exist(1, "EJ71549", "HJERR", "ERRCD", "正誤 = '×' ") = True Then _
               J0191MK.Text = "ERR"
            If C.Exist(1, "EJ71550", "HJERR", "ERRCD", "正誤 = '×' ") = True Then _
               J0192MK.Text = "ERR"

            ' Focus goes to the input box, not to its marker. Control.Focus only asks the page to
            ' focus that control when it renders.
            If objFocus Is Nothing = False Then _
               objFocus.Focus()

            ' gikbn1 is set on pm and pm is stored in Session before Window_Open is called, so the
            ' value is already in the session when the print page is requested.
            With pm
                .gikbn1 = 2
            End With
            Session("Param") = pm
            ' The print window is opened on every run that reaches this point, whether or not any
            ' mark was set.
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            Data_Check = True : Exit Function
        Catch ex As Exception
            ' After the message is shown, the function returns the False assigned at entry.
            ' Markers set before the exception keep their new text, so the screen may show only
            ' part of the results.
            JMsgBox("Data_Check", ex.Message)
        Finally
            ' Runs on both the Exit Function path and the exception path, so C is closed whenever
            ' the Try block was entered.
            C.Close()
        End Try
    End Function
#End Region

#Region "Private Sub Sql_Select_Set()"
    '抽出条件
    Private Function Sql_Select_Set() As String
        Sql_Select_Set = ""

        ' The function name acts as the accumulating string. Each column is aliased tb1_ plus its
        ' own name, so readers of the result find fields under those prefixed names.
        Sql_Select_Set = "select "

        ' NENDO, TCD and HCD come first, then groups of J columns. Because every column has its
        ' own alias, the order only fixes the position of each column in the result.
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

        ' Columns in these groups follow the same alias rule. Adding a column needs a leading
        ' comma like its neighbours, since only the first entry after "select " omits it.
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

        ' The ten 入力フラグ columns and UPDCHK close the list under the same tb1_ alias scheme. UPDCHK
        ' is the last entry, and the FROM clause follows it directly.
        Sql_Select_Set += ",tb1.入力フラグ01 as tb1_入力フラグ01"
        Sql_Select_Set += ",tb1.入力フラグ02 as tb1_入力フラグ02"
        Sql_Select_Set += ",tb1.入力フラグ03 as tb1_入力フラグ03"
        Sql_Select_Set += ",tb1.入力フラグ04 as tb1_入力フラグ04"
        Sql_Select_Set += ",tb1.入力フラグ05 as tb1_入力フラグ05"
        Sql_Select_Set += ",tb1.入力フラグ06 as tb1_入力フラグ06"
        Sql_Select_Set += ",tb1.入力フラグ07 as tb1_入力フラグ07"
        Sql_Select_Set += ",tb1.入力フラグ08 as tb1_入力フラグ08"
        Sql_Select_Set += ",tb1.入力フラグ09 as tb1_入力フラグ09"
        Sql_Select_Set += ",tb1.入力フラグ10 as tb1_入力フラグ10"
        Sql_Select_Set += ",tb1.UPDCHK as tb1_UPDCHK"

        ' The tb1 alias declared here is the one that every column reference above and the WHERE
        ' clause below depend on.
        Sql_Select_Set += " from JISY082 as tb1"

        ' NENDO is compared as a quoted string, while TCD and HCD are written unquoted and so
        ' compare as numbers. The range literal 001 reads as 1. Example: gﾈﾝﾄﾞ = X, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ' = 13 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 120 give, spacing aside, where tb1.NENDO = 'X' and tb1.TCD = 13
        ' and tb1.HCD = 120 and tb1.HCD between 001 and 299. With gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 350, the range
        ' test excludes every row and the query returns nothing.
        Sql_Select_Set += "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & " and " _
            & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and " _
            & " tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and " _
            & " tb1.HCD between 001 and 299"

        ' The string ends with the statement terminator, so anything a caller appends would come
        ' after the end of the statement.
        Sql_Select_Set += ";"

        ' Returns the complete statement. Nothing is executed here; running the query is left to
        ' the caller.
        Return Sql_Select_Set
    End Function

#End Region
End Class
