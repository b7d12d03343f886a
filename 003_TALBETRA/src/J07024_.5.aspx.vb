' Runs the server-side checks for this page and shows their outcome beside the input fields, and
' builds the SELECT text for the page's row. Data_Check copies the page's key values onto a
' ClsCheck instance and clears every marker box. It then runs the checker's calls in a fixed order
' and queries the checker once per error code, writing "CHK" or "ERR" into the matching marker
' box. It moves input focus to the first flagged field and opens the error print window.
' Sql_Select_Set builds the query text from the same key values, filtering rows of JISY0923 on
' them.
Imports System.Web.UI.WebControls

Partial Public Class J07024画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns True once every check and the print-window request finish without an exception. It
    ''' does not report whether any marker was set: a page full of "ERR" marks still returns True.
    ''' Any exception is shown through JMsgBox and leaves the result False.
    ''' </summary>
    Private Function Data_Check() As Boolean
        ' Assigned first so that every path that leaves through the Catch block returns False.
        Data_Check = False
        Dim CheClass As New ClsCheck

        ' Open runs before the Try block, so its matching Close in Finally covers only failures
        ' that happen after this line.
        CheClass.Open()
        ' The key values are copied onto the checker before any of its methods run, so every later
        ' call on CheClass sees this page's current values as its properties.
        CheClass.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        CheClass.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        CheClass.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        CheClass.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        CheClass.gdiv = gdiv
        ' Holds the field that will get focus. It is set only while still Nothing, so the first
        ' flagged field in test order wins, not the first one on screen.
        Dim FCs As TextBox = Nothing

        Try

            ' Every marker box is blanked before testing, so a "CHK" or "ERR" left from an earlier
            ' postback cannot survive when its error code is no longer found.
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

            ' Reset here as well as at its declaration, so the focus choice always starts empty
            ' when the first test runs.
            FCs = Nothing

            ' These four checker calls run in this order before any Exist test. The marker results
            ' below are read from whatever state they leave behind, so the Exist tests must stay
            ' after them.
            CheClass.HJERR削()
            CheClass.HJERRW削()

            CheClass.J07024CHK(0)
            CheClass.HJERR作(80)

            ' Every test passes an error code along with "HJERR", "ERRCD" and a filter on 正誤, and
            ' sets the marker when Exist returns True. In this first block each hit also claims
            ' focus. If both EJ72427 and EJ72429 are found, J0031 keeps focus because its test
            ' comes first.
            If CheClass.Exist(1, "EJ72425", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0011MK.Text = "CHK"
                If FCs Is Nothing Then
                    FCs = J0011
                End If
            End If

            If CheClass.Exist(1, "EJ72427", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0031MK.Text = "CHK"
                If FCs Is Nothing Then
                    FCs = J0031
                End If
            End If

            If CheClass.Exist(1, "EJ72429", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0051MK.Text = "CHK"
                If FCs Is Nothing Then
                    FCs = J0051
                End If
            End If

            If CheClass.Exist(1, "EJ72444", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0071MK.Text = "CHK"
                If FCs Is Nothing Then
                    FCs = J0071
                End If
            End If

            If CheClass.Exist(1, "EJ72446", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0091MK.Text = "CHK"
                If FCs Is Nothing Then
                    FCs = J0091
                End If
            End If

            If CheClass.Exist(1, "EJ72448", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0111MK.Text = "CHK"
                If FCs Is Nothing Then
                    FCs = J0111
                End If
            End If

            If CheClass.Exist(1, "EJ72455", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0131MK.Text = "CHK"
                If FCs Is Nothing Then
                    FCs = J0131
                End If
            End If

            If CheClass.Exist(1, "EJ72456", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0141MK.Text = "CHK"
                If FCs Is Nothing Then
                    FCs = J0141
                End If
            End If

            If CheClass.Exist(1, "EJ72457", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0161MK.Text = "CHK"
                If FCs Is Nothing Then
                    FCs = J0161
                End If
            End If

            If CheClass.Exist(1, "EJ72458", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0171MK.Text = "CHK"
                If FCs Is Nothing Then
                    FCs = J0171
                End If
            End If

            ' Tests in this block set a "CHK" marker but never choose a focus target. A field
            ' flagged only here is marked without the cursor moving to it.
            If CheClass.Exist(1, "EJ72420", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0013MK.Text = "CHK"
            End If

            If CheClass.Exist(1, "EJ72421", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0023MK.Text = "CHK"
            End If

            If CheClass.Exist(1, "EJ72422", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0033MK.Text = "CHK"
            End If

            If CheClass.Exist(1, "EJ72423", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0043MK.Text = "CHK"
            End If

            If CheClass.Exist(1, "EJ72424", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0053MK.Text = "CHK"
            End If

            If CheClass.Exist(1, "EJ72426", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0021MK.Text = "CHK"
            End If

            If CheClass.Exist(1, "EJ72428", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0041MK.Text = "CHK"
            End If

            If CheClass.Exist(1, "EJ72451", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0133MK.Text = "CHK"
            End If

            If CheClass.Exist(1, "EJ72452", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0143MK.Text = "CHK"
            End If

            If CheClass.Exist(1, "EJ72453", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0163MK.Text = "CHK"
            End If

            If CheClass.Exist(1, "EJ72454", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0173MK.Text = "CHK"
            End If

            If CheClass.Exist(1, "EJ72445", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0081MK.Text = "CHK"
            End If

            If CheClass.Exist(1, "EJ72447", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0101MK.Text = "CHK"
            End If

            ' Each test from here to EJ72480 marks two boxes. If EJ72425 already fired, J0011
            ' already holds focus, so this hit only adds markers. J0012 gets focus only when no
            ' earlier test chose a field.
            If CheClass.Exist(1, "EJ72467", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0011MK.Text = "CHK"
                J0012MK.Text = "CHK"
                If FCs Is Nothing Then
                    FCs = J0012
                End If
            End If
            ' EJ72468 and EJ72470 mark their boxes but leave the focus choice untouched.
            If CheClass.Exist(1, "EJ72468", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0021MK.Text = "CHK"
                J0022MK.Text = "CHK"
            End If
            If CheClass.Exist(1, "EJ72469", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0031MK.Text = "CHK"
                J0032MK.Text = "CHK"
                If FCs Is Nothing Then
                    FCs = J0032
                End If
            End If
            If CheClass.Exist(1, "EJ72470", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0041MK.Text = "CHK"
                J0042MK.Text = "CHK"
            End If

            If CheClass.Exist(1, "EJ72471", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0051MK.Text = "CHK"
                J0052MK.Text = "CHK"
                If FCs Is Nothing Then
                    FCs = J0052
                End If
            End If

            If CheClass.Exist(1, "EJ72477", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0131MK.Text = "CHK"
                J0132MK.Text = "CHK"
                If FCs Is Nothing Then
                    FCs = J0132
                End If
            End If
            If CheClass.Exist(1, "EJ72478", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0141MK.Text = "CHK"
                J0142MK.Text = "CHK"
                If FCs Is Nothing Then
                    FCs = J0142
                End If
            End If
            If CheClass.Exist(1, "EJ72479", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0161MK.Text = "CHK"
                J0162MK.Text = "CHK"
                If FCs Is Nothing Then
                    FCs = J0162
                End If
            End If
            If CheClass.Exist(1, "EJ72480", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0171MK.Text = "CHK"
                J0172MK.Text = "CHK"
                If FCs Is Nothing Then
                    FCs = J0172
                End If
            End If
            ' Tests in this block use the '×' filter instead of '△' and write "ERR" without
            ' touching focus. Because they run last, they overwrite any earlier "CHK". For
            ' example, EJ72426 or EJ72468 may set J0021MK to "CHK", but if EJ72402 is also found
            ' the box ends as "ERR".
            If CheClass.Exist(1, "EJ72401", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0001MK.Text = "ERR"
            End If
            If CheClass.Exist(1, "EJ72402", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0021MK.Text = "ERR"
            End If
            If CheClass.Exist(1, "EJ72403", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0022MK.Text = "ERR"
            End If
            If CheClass.Exist(1, "EJ72404", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0023MK.Text = "ERR"
            End If
            If CheClass.Exist(1, "EJ72406", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0025MK.Text = "ERR"
            End If
            If CheClass.Exist(1, "EJ72407", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0026MK.Text = "ERR"
            End If
            If CheClass.Exist(1, "EJ72408", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0027MK.Text = "ERR"
            End If
            If CheClass.Exist(1, "EJ72409", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0028MK.Text = "ERR"
            End If
            If CheClass.Exist(1, "EJ72410", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0029MK.Text = "ERR"
            End If
            ' J0041MK can likewise be marked "CHK" by EJ72428 or EJ72470 and then end as "ERR"
            ' here if EJ72411 is found.
            If CheClass.Exist(1, "EJ72411", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0041MK.Text = "ERR"
            End If
            If CheClass.Exist(1, "EJ72412", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0042MK.Text = "ERR"
            End If
            If CheClass.Exist(1, "EJ72413", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0043MK.Text = "ERR"
            End If
            If CheClass.Exist(1, "EJ72415", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0045MK.Text = "ERR"
            End If
            If CheClass.Exist(1, "EJ72416", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0046MK.Text = "ERR"
            End If
            If CheClass.Exist(1, "EJ72417", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0047MK.Text = "ERR"
            End If
            If CheClass.Exist(1, "EJ72418", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0048MK.Text = "ERR"
            End If
            If CheClass.Exist(1, "EJ72419", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0049MK.Text = "ERR"
            End If
            If CheClass.Exist(1, "EJ72430", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0081MK.Text = "ERR"
            End If
            If CheClass.Exist(1, "EJ72431", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0082MK.Text = "ERR"
            End If
            If CheClass.Exist(1, "EJ72432", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0083MK.Text = "ERR"
            End If
            If CheClass.Exist(1, "EJ72433", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0085MK.Text = "ERR"
            End If
            If CheClass.Exist(1, "EJ72434", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0086MK.Text = "ERR"
            End If
            If CheClass.Exist(1, "EJ72435", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0088MK.Text = "ERR"
            End If
            If CheClass.Exist(1, "EJ72436", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0089MK.Text = "ERR"
            End If
            If CheClass.Exist(1, "EJ72437", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0101MK.Text = "ERR"
            End If
            If CheClass.Exist(1, "EJ72438", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0102MK.Text = "ERR"
            End If
            If CheClass.Exist(1, "EJ72439", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0103MK.Text = "ERR"
            End If
            If CheClass.Exist(1, "EJ72440", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0105MK.Text = "ERR"
            End If
            If CheClass.Exist(1, "EJ72441", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0106MK.Text = "ERR"
            End If
            If CheClass.Exist(1, "EJ72442", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0108MK.Text = "ERR"
            End If
            If CheClass.Exist(1, "EJ72443", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0109MK.Text = "ERR"
            End If
            ' J0191MK and J0192MK are set only by these '×' tests, so they never show "CHK".
            If CheClass.Exist(1, "EJ72449", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0191MK.Text = "ERR"
            End If
            If CheClass.Exist(1, "EJ72450", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0192MK.Text = "ERR"
            End If
            ' Focus moves only when some focus-setting test fired. Otherwise the page keeps its
            ' current focus.
            If Not FCs Is Nothing Then
                FCs.Focus()
            End If
            ' pm is updated and written back to session state before Window_Open is called, so any
            ' request made from the opened window sees gikbn1 = 2. The print window opens whether
            ' or not any marker was set.
            pm.gikbn1 = 2
            Session("Param") = pm
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            ' Reached only after the print-window request, so an exception there still returns
            ' False.
            Data_Check = True
        Catch ex As Exception
            ' The exception is reported to the user instead of being rethrown, so callers see only
            ' the False result.
            JMsgBox("Data_Check", ex.Message)
        Finally
            ' Close runs on success and on failure alike, matching the Open above.
            CheClass.Close()

        End Try


    End Function

    ''' <summary>
    ''' Builds a SELECT over table JISY0923 with alias tb1. Every column is renamed with a tb1_
    ''' prefix, so readers of the result must use names such as tb1_J0011 and tb1_UPDCHK, not the
    ''' bare column names. Only the text is returned; this method does not run it.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Sql_Select_Set = ""

        ' The first clause starts with a space and each later column with a comma, so the pieces
        ' join into one valid column list. A new column must follow the comma pattern.
        Sql_Select_Set = "select "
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
        Sql_Select_Set += ",tb1.UPDCHK as tb1_UPDCHK"
        ' The FROM clause starts with a space so it does not fuse with the last alias tb1_UPDCHK.
        Sql_Select_Set += " from JISY0923 as tb1"
        ' gﾈﾝﾄﾞ is quoted as a string literal, while the two numeric keys go in unquoted through
        ' ToString. With TCD 13 and HCD 150, the tail reads "and tb1.TCD = 13 and tb1.HCD = 150".
        Sql_Select_Set += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        Sql_Select_Set += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.tostring & " "
        Sql_Select_Set += " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.tostring & ""
        ' This range test is added on top of the exact HCD match, so the query returns rows only
        ' when gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ lies between 1 and 299. The SQL literal 001 is the number 1. An HCD of
        ' 150 can match a row, but 350 never returns one.
        Sql_Select_Set += " and  tb1.HCD between 001 and 299"

        ' The statement always ends with a semicolon, so any further clause must be added before
        ' this line.
        Sql_Select_Set += ";"
    End Function
End Class
