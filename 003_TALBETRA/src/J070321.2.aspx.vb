' Validates one record and shows the outcome on the page: Data_Check copies the page's shared key
' fields into a ClsCheck instance, clears every marker label, and runs that instance's check
' routines. It then looks up codes in HJERR, built from a prefix chosen by gskbn1 plus a two-digit
' suffix, and sets each label to CHK for a △ row or ERR for a × row. Focus moves to the first
' warned textbox, and the error print page is opened with parameters passed through Session.
' Sql_Select_Set builds a SELECT over JISY08K7 for the same key fields and gskbn1.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class J070321画
Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns True only when every step below finishes without an exception; any exception is
    ''' shown through JMsgBox and the function returns False. Either way the ClsCheck connection is
    ''' closed in Finally.
    ''' </summary>
    Private Function Data_Check() As Boolean

        ' Starts as False so that the Catch path, which never assigns the result, returns False.
        Data_Check = False
        Dim db07 As New ClsCheck
        db07.Open()
        ' The check object receives the page's own key values before any check runs, so J070321CHK
        ' and the HJERR lookups work on the record currently shown.
        db07.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        db07.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        db07.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        db07.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        db07.gdiv = gdiv

        ' Holds the first textbox that has a warning, picked in the fixed order of the warning
        ' blocks below; it stays Nothing if no warning matches.
        Dim tb1 As TextBox = Nothing

        Try
            ' Every marker is blanked first, so a label only shows CHK or ERR if this run finds a
            ' matching row.
            J0001MK.Text = ""
            J0011MK.Text = ""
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
            J0053MK.Text = ""
            J0071MK.Text = ""
            J0073MK.Text = ""
            J0081MK.Text = ""
            J0082MK.Text = ""
            J0083MK.Text = ""
            J0085MK.Text = ""
            J0086MK.Text = ""
            J0088MK.Text = ""
            J0089MK.Text = ""
            J0091MK.Text = ""
            J0093MK.Text = ""
            J0101MK.Text = ""
            J0102MK.Text = ""
            J0103MK.Text = ""
            J0105MK.Text = ""
            J0106MK.Text = ""
            J0108MK.Text = ""
            J0109MK.Text = ""
            J0111MK.Text = ""
            J0113MK.Text = ""
            J0131MK.Text = ""
            J0133MK.Text = ""
            J0141MK.Text = ""
            J0143MK.Text = ""
            J0161MK.Text = ""
            J0163MK.Text = ""
            J0171MK.Text = ""
            J0173MK.Text = ""
            J0191MK.Text = ""
            J0192MK.Text = ""

            tb1 = Nothing

            ' HJERR削 and HJERRW削 run before J070321CHK, and HJERR作 runs after it. All the Exist
            ' lookups below read HJERR, so they must come after these four calls.
            db07.HJERR削()
            db07.HJERRW削()

            ' The first argument is 0, and gskbn1 selects the same variant that picks the code
            ' prefix below.
            db07.J070321CHK(0, gskbn1)

            db07.HJERR作(58)

            ' EJ73C is also the fallback: if gskbn1 matches none of the ten cases, codes are built
            ' with EJ73C as for 7321.
            Dim w_koumoku As String = "EJ73C"

            ' Each gskbn1 value from 7321 to 732A maps to its own five-character prefix, and a
            ' two-digit suffix is appended per check. For example, gskbn1 = "7322" gives "EJ73D",
            ' so the first warning check looks for ERRCD "EJ73D25" with 正誤 = '△'.
            Select Case gskbn1
                Case "7321"
                    w_koumoku = "EJ73C"
                Case "7322"
                    w_koumoku = "EJ73D"
                Case "7323"
                    w_koumoku = "EJ73H"
                Case "7324"
                    w_koumoku = "EJ73J"
                Case "7325"
                    w_koumoku = "EJ73L"
                Case "7326"
                    w_koumoku = "EJ73N"
                Case "7327"
                    w_koumoku = "EJ73P"
                Case "7328"
                    w_koumoku = "EJ73R"
                Case "7329"
                    w_koumoku = "EJ73T"
                Case "732A"
                    w_koumoku = "EJ73V"
            End Select

            '*** 警告チェック ***

            If db07.Exist(1, w_koumoku & "25", "HJERR", "ERRCD", "正誤 = '△' ") Then
                ' Warning blocks for suffixes 25, 27, 29, 44, 46, 48, 55, 56, 57 and 58 also claim
                ' tb1 if it is still empty. If suffixes 29 and 46 both match, J0051 receives focus
                ' because its block runs first.
                J0011MK.Text = "CHK"
                If tb1 Is Nothing Then
                    tb1 = J0011
                End If
            End If

            If db07.Exist(1, w_koumoku & "27", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0031MK.Text = "CHK"
                If tb1 Is Nothing Then
                    tb1 = J0031
                End If
            End If

            If db07.Exist(1, w_koumoku & "29", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0051MK.Text = "CHK"
                If tb1 Is Nothing Then
                    tb1 = J0051
                End If
            End If

            If db07.Exist(1, w_koumoku & "44", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0071MK.Text = "CHK"
                If tb1 Is Nothing Then
                    tb1 = J0071
                End If
            End If

            If db07.Exist(1, w_koumoku & "46", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0091MK.Text = "CHK"
                If tb1 Is Nothing Then
                    tb1 = J0091
                End If
            End If

            If db07.Exist(1, w_koumoku & "48", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0111MK.Text = "CHK"
                If tb1 Is Nothing Then
                    tb1 = J0111
                End If
            End If

            If db07.Exist(1, w_koumoku & "55", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0131MK.Text = "CHK"
                If tb1 Is Nothing Then
                    tb1 = J0131
                End If
            End If

            If db07.Exist(1, w_koumoku & "56", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0141MK.Text = "CHK"
                If tb1 Is Nothing Then
                    tb1 = J0141
                End If
            End If

            If db07.Exist(1, w_koumoku & "57", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0161MK.Text = "CHK"
                If tb1 Is Nothing Then
                    tb1 = J0161
                End If
            End If

            If db07.Exist(1, w_koumoku & "58", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0171MK.Text = "CHK"
                If tb1 Is Nothing Then
                    tb1 = J0171
                End If
            End If

            ' From here on, warning blocks only mark a label and never change focus. Several of
            ' these labels (J0021MK, J0023MK, J0041MK, J0043MK, J0081MK, J0101MK) can later be
            ' overwritten with ERR.
            If db07.Exist(1, w_koumoku & "20", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0013MK.Text = "CHK"
            End If

            If db07.Exist(1, w_koumoku & "21", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0023MK.Text = "CHK"
            End If

            If db07.Exist(1, w_koumoku & "22", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0033MK.Text = "CHK"
            End If

            If db07.Exist(1, w_koumoku & "23", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0043MK.Text = "CHK"
            End If

            If db07.Exist(1, w_koumoku & "24", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0053MK.Text = "CHK"
            End If

            If db07.Exist(1, w_koumoku & "26", "HJERR", "ERRCD", "正誤 = '△' ") Then
                ' Suffix 26 marks J0021MK rather than a label next to J0011. The suffix-to-label
                ' pairing here follows no numeric pattern, so each pair must be checked one by one
                ' when a code changes.
                J0021MK.Text = "CHK"
            End If

            If db07.Exist(1, w_koumoku & "28", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0041MK.Text = "CHK"
            End If

            If db07.Exist(1, w_koumoku & "51", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0133MK.Text = "CHK"
            End If

            If db07.Exist(1, w_koumoku & "52", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0143MK.Text = "CHK"
            End If

            If db07.Exist(1, w_koumoku & "53", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0163MK.Text = "CHK"
            End If

            If db07.Exist(1, w_koumoku & "54", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0173MK.Text = "CHK"
            End If

            If db07.Exist(1, w_koumoku & "45", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0081MK.Text = "CHK"
            End If

            If db07.Exist(1, w_koumoku & "47", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0101MK.Text = "CHK"
            End If

            '*** エラーチェック ***
            If db07.Exist(1, w_koumoku & "01", "HJERR", "ERRCD", "正誤 = '×' ") Then
                ' Error checks run after all warning checks, so a field with both a △ row and a ×
                ' row ends up showing ERR. For example, if EJ73C26 is △ and EJ73C02 is ×, J0021MK
                ' is set to CHK first and then to ERR.
                J0001MK.Text = "ERR"
            End If

            If db07.Exist(1, w_koumoku & "02", "HJERR", "ERRCD", "正誤 = '×' ") Then
                ' Shares its label with the warning for suffix 26; this later assignment is the
                ' one that remains.
                J0021MK.Text = "ERR"
            End If

            If db07.Exist(1, w_koumoku & "03", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0022MK.Text = "ERR"
            End If

            If db07.Exist(1, w_koumoku & "04", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0023MK.Text = "ERR"
            End If

            If db07.Exist(1, w_koumoku & "06", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0025MK.Text = "ERR"
            End If

            If db07.Exist(1, w_koumoku & "07", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0026MK.Text = "ERR"
            End If

            If db07.Exist(1, w_koumoku & "08", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0027MK.Text = "ERR"
            End If

            If db07.Exist(1, w_koumoku & "09", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0028MK.Text = "ERR"
            End If

            If db07.Exist(1, w_koumoku & "10", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0029MK.Text = "ERR"
            End If

            If db07.Exist(1, w_koumoku & "11", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0041MK.Text = "ERR"
            End If

            If db07.Exist(1, w_koumoku & "12", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0042MK.Text = "ERR"
            End If

            If db07.Exist(1, w_koumoku & "13", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0043MK.Text = "ERR"
            End If

            If db07.Exist(1, w_koumoku & "15", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0045MK.Text = "ERR"
            End If

            If db07.Exist(1, w_koumoku & "16", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0046MK.Text = "ERR"
            End If

            If db07.Exist(1, w_koumoku & "17", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0047MK.Text = "ERR"
            End If

            If db07.Exist(1, w_koumoku & "18", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0048MK.Text = "ERR"
            End If

            If db07.Exist(1, w_koumoku & "19", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0049MK.Text = "ERR"
            End If

            If db07.Exist(1, w_koumoku & "30", "HJERR", "ERRCD", "正誤 = '×' ") Then
                ' Shares J0081MK with the warning for suffix 45; ERR replaces CHK when both match.
                J0081MK.Text = "ERR"
            End If

            If db07.Exist(1, w_koumoku & "31", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0082MK.Text = "ERR"
            End If

            If db07.Exist(1, w_koumoku & "32", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0083MK.Text = "ERR"
            End If

            If db07.Exist(1, w_koumoku & "33", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0085MK.Text = "ERR"
            End If

            If db07.Exist(1, w_koumoku & "34", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0086MK.Text = "ERR"
            End If

            If db07.Exist(1, w_koumoku & "35", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0088MK.Text = "ERR"
            End If

            If db07.Exist(1, w_koumoku & "36", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0089MK.Text = "ERR"
            End If

            If db07.Exist(1, w_koumoku & "37", "HJERR", "ERRCD", "正誤 = '×' ") Then
                ' Shares J0101MK with the warning for suffix 47; ERR replaces CHK when both match.
                J0101MK.Text = "ERR"
            End If

            If db07.Exist(1, w_koumoku & "38", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0102MK.Text = "ERR"
            End If

            If db07.Exist(1, w_koumoku & "39", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0103MK.Text = "ERR"
            End If

            If db07.Exist(1, w_koumoku & "40", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0105MK.Text = "ERR"
            End If

            If db07.Exist(1, w_koumoku & "41", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0106MK.Text = "ERR"
            End If

            If db07.Exist(1, w_koumoku & "42", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0108MK.Text = "ERR"
            End If

            If db07.Exist(1, w_koumoku & "43", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0109MK.Text = "ERR"
            End If

            If db07.Exist(1, w_koumoku & "49", "HJERR", "ERRCD", "正誤 = '×' ") Then
                ' Suffixes 49 and 50 mark J0191MK and J0192MK, which have no warning check and no
                ' focus target.
                J0191MK.Text = "ERR"
            End If

            If db07.Exist(1, w_koumoku & "50", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0192MK.Text = "ERR"
            End If

            ' Only warnings move focus. A record with errors but no warnings leaves focus where it
            ' was.
            If tb1 IsNot Nothing Then
                tb1.Focus()
            End If

            ' pm is stored in Session before Window_Open, so the values are already in place when
            ' the print page named in the query string is requested.
            pm.gikbn1 = 2
            Session("Param") = pm
            ' The print page opens whether or not any CHK or ERR marker was set.
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            ' Reached only after the window call succeeds, so True means the whole sequence
            ' completed, not that the record had no errors.
            Data_Check = True

        Catch ex As Exception
            ' The exception is shown to the user and not rethrown, so callers see only the False
            ' result.
            JMsgBox("Data_Check", ex.Message)
        Finally
            ' Runs on both success and failure, so the connection opened before the Try block is
            ' released on every path through it.
            db07.Close()
        End Try
    End Function

    ''' <summary>
    ''' Returns a single SQL statement, ending in a semicolon, that reads one JISY08K7 row set for
    ''' the page's key values and gskbn1. Nothing is executed here; the caller runs the string.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        ' Built by repeated concatenation, in the same order the columns appear in the SELECT
        ' list.
        Dim w_Sql As String = ""

        w_Sql = "select "
        ' Every column is aliased with a tb1_ prefix, so code that reads the result must use names
        ' such as tb1_J0011 rather than the raw column names.
        w_Sql += " tb1.NENDO as tb1_NENDO"
        w_Sql += ",tb1.TCD as tb1_TCD"
        w_Sql += ",tb1.HCD as tb1_HCD"
        w_Sql += ",tb1.KBN as tb1_KBN"
        w_Sql += ",tb1.J0011 as tb1_J0011"
        w_Sql += ",tb1.J0012 as tb1_J0012"
        w_Sql += ",tb1.J0015 as tb1_J0015"
        w_Sql += ",tb1.J0016 as tb1_J0016"
        w_Sql += ",tb1.J0017 as tb1_J0017"
        w_Sql += ",tb1.J0031 as tb1_J0031"
        w_Sql += ",tb1.J0032 as tb1_J0032"
        w_Sql += ",tb1.J0035 as tb1_J0035"
        w_Sql += ",tb1.J0036 as tb1_J0036"
        w_Sql += ",tb1.J0037 as tb1_J0037"
        w_Sql += ",tb1.J0051 as tb1_J0051"
        w_Sql += ",tb1.J0052 as tb1_J0052"
        w_Sql += ",tb1.J0055 as tb1_J0055"
        w_Sql += ",tb1.J0056 as tb1_J0056"
        w_Sql += ",tb1.J0057 as tb1_J0057"
        w_Sql += ",tb1.J0071 as tb1_J0071"
        w_Sql += ",tb1.J0072 as tb1_J0072"
        w_Sql += ",tb1.J0075 as tb1_J0075"
        w_Sql += ",tb1.J0076 as tb1_J0076"
        w_Sql += ",tb1.J0091 as tb1_J0091"
        w_Sql += ",tb1.J0092 as tb1_J0092"
        w_Sql += ",tb1.J0095 as tb1_J0095"
        w_Sql += ",tb1.J0096 as tb1_J0096"
        w_Sql += ",tb1.J0111 as tb1_J0111"
        w_Sql += ",tb1.J0112 as tb1_J0112"
        w_Sql += ",tb1.J0115 as tb1_J0115"
        w_Sql += ",tb1.J0116 as tb1_J0116"
        w_Sql += ",tb1.J0131 as tb1_J0131"
        w_Sql += ",tb1.J0132 as tb1_J0132"
        w_Sql += ",tb1.J0135 as tb1_J0135"
        w_Sql += ",tb1.J0136 as tb1_J0136"
        w_Sql += ",tb1.J0137 as tb1_J0137"
        w_Sql += ",tb1.J0141 as tb1_J0141"
        w_Sql += ",tb1.J0142 as tb1_J0142"
        w_Sql += ",tb1.J0145 as tb1_J0145"
        w_Sql += ",tb1.J0146 as tb1_J0146"
        w_Sql += ",tb1.J0147 as tb1_J0147"
        w_Sql += ",tb1.J0161 as tb1_J0161"
        w_Sql += ",tb1.J0162 as tb1_J0162"
        w_Sql += ",tb1.J0165 as tb1_J0165"
        w_Sql += ",tb1.J0166 as tb1_J0166"
        w_Sql += ",tb1.J0167 as tb1_J0167"
        w_Sql += ",tb1.J0171 as tb1_J0171"
        w_Sql += ",tb1.J0172 as tb1_J0172"
        w_Sql += ",tb1.J0175 as tb1_J0175"
        w_Sql += ",tb1.J0176 as tb1_J0176"
        w_Sql += ",tb1.J0177 as tb1_J0177"
        ' The columns are listed in two groups: the first group (J0011 to J0177) matches the
        ' textboxes that receive warning focus in Data_Check, and this group holds the rest,
        ' ending with UPDCHK.
        w_Sql += ",tb1.J0001 as tb1_J0001"
        w_Sql += ",tb1.J0013 as tb1_J0013"
        w_Sql += ",tb1.J0018 as tb1_J0018"
        w_Sql += ",tb1.J0019 as tb1_J0019"
        w_Sql += ",tb1.J0021 as tb1_J0021"
        w_Sql += ",tb1.J0022 as tb1_J0022"
        w_Sql += ",tb1.J0023 as tb1_J0023"
        w_Sql += ",tb1.J0025 as tb1_J0025"
        w_Sql += ",tb1.J0026 as tb1_J0026"
        w_Sql += ",tb1.J0027 as tb1_J0027"
        w_Sql += ",tb1.J0028 as tb1_J0028"
        w_Sql += ",tb1.J0029 as tb1_J0029"
        w_Sql += ",tb1.J0033 as tb1_J0033"
        w_Sql += ",tb1.J0038 as tb1_J0038"
        w_Sql += ",tb1.J0039 as tb1_J0039"
        w_Sql += ",tb1.J0041 as tb1_J0041"
        w_Sql += ",tb1.J0042 as tb1_J0042"
        w_Sql += ",tb1.J0043 as tb1_J0043"
        w_Sql += ",tb1.J0045 as tb1_J0045"
        w_Sql += ",tb1.J0046 as tb1_J0046"
        w_Sql += ",tb1.J0047 as tb1_J0047"
        w_Sql += ",tb1.J0048 as tb1_J0048"
        w_Sql += ",tb1.J0049 as tb1_J0049"
        w_Sql += ",tb1.J0053 as tb1_J0053"
        w_Sql += ",tb1.J0058 as tb1_J0058"
        w_Sql += ",tb1.J0059 as tb1_J0059"
        w_Sql += ",tb1.J0061 as tb1_J0061"
        w_Sql += ",tb1.J0062 as tb1_J0062"
        w_Sql += ",tb1.J0063 as tb1_J0063"
        w_Sql += ",tb1.J0073 as tb1_J0073"
        w_Sql += ",tb1.J0078 as tb1_J0078"
        w_Sql += ",tb1.J0079 as tb1_J0079"
        w_Sql += ",tb1.J0081 as tb1_J0081"
        w_Sql += ",tb1.J0082 as tb1_J0082"
        w_Sql += ",tb1.J0083 as tb1_J0083"
        w_Sql += ",tb1.J0085 as tb1_J0085"
        w_Sql += ",tb1.J0086 as tb1_J0086"
        w_Sql += ",tb1.J0088 as tb1_J0088"
        w_Sql += ",tb1.J0089 as tb1_J0089"
        w_Sql += ",tb1.J0093 as tb1_J0093"
        w_Sql += ",tb1.J0098 as tb1_J0098"
        w_Sql += ",tb1.J0099 as tb1_J0099"
        w_Sql += ",tb1.J0101 as tb1_J0101"
        w_Sql += ",tb1.J0102 as tb1_J0102"
        w_Sql += ",tb1.J0103 as tb1_J0103"
        w_Sql += ",tb1.J0105 as tb1_J0105"
        w_Sql += ",tb1.J0106 as tb1_J0106"
        w_Sql += ",tb1.J0108 as tb1_J0108"
        w_Sql += ",tb1.J0109 as tb1_J0109"
        w_Sql += ",tb1.J0113 as tb1_J0113"
        w_Sql += ",tb1.J0118 as tb1_J0118"
        w_Sql += ",tb1.J0119 as tb1_J0119"
        w_Sql += ",tb1.J0121 as tb1_J0121"
        w_Sql += ",tb1.J0122 as tb1_J0122"
        w_Sql += ",tb1.J0123 as tb1_J0123"
        w_Sql += ",tb1.J0133 as tb1_J0133"
        w_Sql += ",tb1.J0138 as tb1_J0138"
        w_Sql += ",tb1.J0139 as tb1_J0139"
        w_Sql += ",tb1.J0143 as tb1_J0143"
        w_Sql += ",tb1.J0148 as tb1_J0148"
        w_Sql += ",tb1.J0149 as tb1_J0149"
        w_Sql += ",tb1.J0151 as tb1_J0151"
        w_Sql += ",tb1.J0152 as tb1_J0152"
        w_Sql += ",tb1.J0163 as tb1_J0163"
        w_Sql += ",tb1.J0168 as tb1_J0168"
        w_Sql += ",tb1.J0169 as tb1_J0169"
        w_Sql += ",tb1.J0173 as tb1_J0173"
        w_Sql += ",tb1.J0178 as tb1_J0178"
        w_Sql += ",tb1.J0179 as tb1_J0179"
        w_Sql += ",tb1.J0181 as tb1_J0181"
        w_Sql += ",tb1.J0182 as tb1_J0182"
        w_Sql += ",tb1.J0191 as tb1_J0191"
        w_Sql += ",tb1.J0192 as tb1_J0192"
        w_Sql += ",tb1.J0193 as tb1_J0193"
        ' UPDCHK is selected along with the data columns, so it is returned with the same row as
        ' every other value.
        w_Sql += ",tb1.UPDCHK as tb1_UPDCHK"
        ' The table alias tb1 here is only the SQL alias and is unrelated to the TextBox variable
        ' tb1 in Data_Check.
        w_Sql += " from JISY08K7 as tb1"
        ' NENDO and KBN are compared as quoted text, with any single quote doubled. TCD and HCD
        ' are inserted as bare ToString values. The extra HCD range check is inclusive on both
        ' ends, so an HCD value of 250 or 900 returns no rows even when a matching record exists,
        ' while 300 and 887 are both accepted.
        w_Sql += "  where tb1.NENDO =  '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and " & " tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and " & " tb1.HCD between 300 and 887 " & " and " & " tb1.KBN = '" & Replace(gskbn1, "'", "''") & "'"
        ' The statement ends with a semicolon, so anything appended later must go before this
        ' line.
        w_Sql += ";"

        ' An empty result set is not detected here; the caller must handle the no-row case.
        Return w_Sql

    End Function

End Class
