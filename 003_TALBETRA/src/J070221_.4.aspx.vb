' Checks this page's entered data and builds the query that reads its record. Data_Check copies
' the page's key values onto a ClsCheck instance and runs its clear, check and HJERR作 steps. It
' then looks up error codes in HJERR, each made of a prefix chosen by gskbn1 plus a two-digit
' suffix, and writes CHK or ERR into the marker text box paired with each field. After that it
' focuses the first flagged field, stores pm in Session under "Param" and calls Window_Open with
' the error print page. Sql_Select_Set uses the same key values and gskbn1 to build one SELECT on
' JISY08K7.
Imports System.Web.UI.WebControls

Partial Public Class J070221画
    Inherits System.Web.UI.Page

    ''' <summary>     
    ''' データチェック
    ''' </summary>
    ''' <returns>       
    ''' Trueの場合、処理を終了する
    ''' </returns>
    ''' <remarks></remarks>
    ''' <history>
    ''' 　○新規作成
    ''' </history>
    ''' <hist>
    ''' </hist>
    Private Function Data_Check() As Boolean
        ' Returns True once the checks finish and Window_Open has been called, whether or not any
        ' marker was set. It returns False only when an exception is caught inside the Try.
        Data_Check = False
        Dim iClsCheck As ClsCheck = New ClsCheck
        ' The checker is closed in Finally, so once the Try is entered it is closed on both
        ' success and failure.
        iClsCheck.Open()

        ' The key values are copied before any check call runs on the checker; gﾈﾝﾄﾞ,
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ are also the filters used in Sql_Select_Set.
        iClsCheck.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        iClsCheck.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        iClsCheck.gﾈﾝｹﾞﾂ = Me.gﾈﾝｹﾞﾂ
        iClsCheck.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
        iClsCheck.gdiv = Me.gdiv

        ' Holds the field to focus. It stays Nothing until one of the first ten '△' lookups hits,
        ' and later hits do not replace it.
        Dim objControl As TextBox = Nothing

        Try
            ' Every marker is cleared first so a flag left from an earlier request does not remain
            ' once its error is gone. Any marker added to the checks below must also be cleared
            ' here, or it could show a stale CHK or ERR.
            Me.J0001MK.Text = ""
            Me.J0011MK.Text = ""
            Me.J0013MK.Text = ""
            Me.J0021MK.Text = ""
            Me.J0022MK.Text = ""
            Me.J0023MK.Text = ""
            Me.J0025MK.Text = ""
            Me.J0026MK.Text = ""
            Me.J0027MK.Text = ""
            Me.J0028MK.Text = ""
            Me.J0029MK.Text = ""
            Me.J0031MK.Text = ""
            Me.J0033MK.Text = ""
            Me.J0041MK.Text = ""
            Me.J0042MK.Text = ""
            Me.J0043MK.Text = ""
            Me.J0045MK.Text = ""
            Me.J0046MK.Text = ""
            Me.J0047MK.Text = ""
            Me.J0048MK.Text = ""
            Me.J0049MK.Text = ""
            Me.J0051MK.Text = ""
            Me.J0053MK.Text = ""
            Me.J0071MK.Text = ""
            Me.J0073MK.Text = ""
            Me.J0081MK.Text = ""
            Me.J0082MK.Text = ""
            Me.J0083MK.Text = ""
            Me.J0085MK.Text = ""
            Me.J0086MK.Text = ""
            Me.J0088MK.Text = ""
            Me.J0089MK.Text = ""
            Me.J0091MK.Text = ""
            Me.J0093MK.Text = ""
            Me.J0101MK.Text = ""
            Me.J0102MK.Text = ""
            Me.J0103MK.Text = ""
            Me.J0105MK.Text = ""
            Me.J0106MK.Text = ""
            Me.J0108MK.Text = ""
            Me.J0109MK.Text = ""
            Me.J0111MK.Text = ""
            Me.J0113MK.Text = ""
            Me.J0131MK.Text = ""
            Me.J0133MK.Text = ""
            Me.J0141MK.Text = ""
            Me.J0143MK.Text = ""
            Me.J0161MK.Text = ""
            Me.J0163MK.Text = ""
            Me.J0171MK.Text = ""
            Me.J0173MK.Text = ""
            Me.J0191MK.Text = ""
            Me.J0192MK.Text = ""

            objControl = Nothing

            ' These checker calls run in a fixed order: the two clear calls, then J070221CHK with
            ' gskbn1, then HJERR作. The Exist lookups below read HJERR, so they come only after
            ' this sequence.
            iClsCheck.HJERR削()
            iClsCheck.HJERRW削()

            iClsCheck.J070221CHK(0, gskbn1)

            iClsCheck.HJERR作(58)

            ' The prefix starts as "EJ72C", the same value as the "7221" case, so a gskbn1
            ' matching none of the cases falls back to that prefix.
            Dim ERRCDSHUBETSU As String = "EJ72C"

            ' Each case maps one gskbn1 value to one prefix, and a new division value needs its
            ' own case. Example: gskbn1 = "7224" selects "EJ72J", so the first lookup below
            ' searches ERRCD for "EJ72J25".
            Select Case Me.gskbn1

                Case "7221"

                    ERRCDSHUBETSU = "EJ72C"

                Case "7222"

                    ERRCDSHUBETSU = "EJ72D"

                Case "7223"

                    ERRCDSHUBETSU = "EJ72H"

                Case "7224"

                    ERRCDSHUBETSU = "EJ72J"

                Case "7225"

                    ERRCDSHUBETSU = "EJ72L"

                Case "7226"

                    ERRCDSHUBETSU = "EJ72N"

                Case "7227"

                    ERRCDSHUBETSU = "EJ72P"

                Case "7228"

                    ERRCDSHUBETSU = "EJ72R"

                Case "7229"

                    ERRCDSHUBETSU = "EJ72T"

                Case "722A"

                    ERRCDSHUBETSU = "EJ72V"

            End Select

            ' Each '△' lookup passes HJERR, ERRCD and a 正誤 condition along with the prefixed code;
            ' a True result sets the paired marker to CHK. Only these ten lookups also set
            ' objControl, and the Is Nothing guard keeps the first hit in this order. For example,
            ' when both J0011 and J0031 are flagged, J0011 gets focus.
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "25", "HJERR", "ERRCD", "正誤 = '△' ") Then
                Me.J0011MK.Text = "CHK"
                If objControl Is Nothing Then
                    objControl = Me.J0011
                End If
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "27", "HJERR", "ERRCD", "正誤 = '△' ") Then
                Me.J0031MK.Text = "CHK"
                If objControl Is Nothing Then
                    objControl = Me.J0031
                End If
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "29", "HJERR", "ERRCD", "正誤 = '△' ") Then
                Me.J0051MK.Text = "CHK"
                If objControl Is Nothing Then
                    objControl = Me.J0051
                End If
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "44", "HJERR", "ERRCD", "正誤 = '△' ") Then
                Me.J0071MK.Text = "CHK"
                If objControl Is Nothing Then
                    objControl = Me.J0071
                End If
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "46", "HJERR", "ERRCD", "正誤 = '△' ") Then
                Me.J0091MK.Text = "CHK"
                If objControl Is Nothing Then
                    objControl = Me.J0091
                End If
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "48", "HJERR", "ERRCD", "正誤 = '△' ") Then
                Me.J0111MK.Text = "CHK"
                If objControl Is Nothing Then
                    objControl = Me.J0111
                End If
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "55", "HJERR", "ERRCD", "正誤 = '△' ") Then
                Me.J0131MK.Text = "CHK"
                If objControl Is Nothing Then
                    objControl = Me.J0131
                End If
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "56", "HJERR", "ERRCD", "正誤 = '△' ") Then
                Me.J0141MK.Text = "CHK"
                If objControl Is Nothing Then
                    objControl = Me.J0141
                End If
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "57", "HJERR", "ERRCD", "正誤 = '△' ") Then
                Me.J0161MK.Text = "CHK"
                If objControl Is Nothing Then
                    objControl = Me.J0161
                End If
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "58", "HJERR", "ERRCD", "正誤 = '△' ") Then
                Me.J0171MK.Text = "CHK"
                If objControl Is Nothing Then
                    objControl = Me.J0171
                End If
            End If

            ' These '△' lookups set CHK without touching objControl, so a hit here never moves
            ' focus. J0023MK (suffix 21) and J0043MK (suffix 23) are also written by the '×' block
            ' below.
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "20", "HJERR", "ERRCD", "正誤 = '△' ") Then
                Me.J0013MK.Text = "CHK"
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "21", "HJERR", "ERRCD", "正誤 = '△' ") Then
                Me.J0023MK.Text = "CHK"
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "22", "HJERR", "ERRCD", "正誤 = '△' ") Then
                Me.J0033MK.Text = "CHK"
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "23", "HJERR", "ERRCD", "正誤 = '△' ") Then
                Me.J0043MK.Text = "CHK"
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "24", "HJERR", "ERRCD", "正誤 = '△' ") Then
                Me.J0053MK.Text = "CHK"
            End If

            ' Markers set here can be overwritten later. J0021MK gets CHK from suffix 26 but ERR
            ' from suffix 02, and the '×' block runs afterward, so ERR is the final text when both
            ' codes exist. J0041MK behaves the same way with suffixes 28 and 11.
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "26", "HJERR", "ERRCD", "正誤 = '△' ") Then
                Me.J0021MK.Text = "CHK"
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "28", "HJERR", "ERRCD", "正誤 = '△' ") Then
                Me.J0041MK.Text = "CHK"
            End If

            If iClsCheck.Exist(1, ERRCDSHUBETSU & "51", "HJERR", "ERRCD", "正誤 = '△' ") Then
                Me.J0133MK.Text = "CHK"
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "52", "HJERR", "ERRCD", "正誤 = '△' ") Then
                Me.J0143MK.Text = "CHK"
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "53", "HJERR", "ERRCD", "正誤 = '△' ") Then
                Me.J0163MK.Text = "CHK"
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "54", "HJERR", "ERRCD", "正誤 = '△' ") Then
                Me.J0173MK.Text = "CHK"
            End If

            ' The same overlap applies here: J0081MK (45, then 30) and J0101MK (47, then 37) end
            ' as ERR when both codes exist.
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "45", "HJERR", "ERRCD", "正誤 = '△' ") Then
                Me.J0081MK.Text = "CHK"
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "47", "HJERR", "ERRCD", "正誤 = '△' ") Then
                Me.J0101MK.Text = "CHK"
            End If


            ' The '×' lookups run last and write ERR, so for any marker shared with a '△' lookup
            ' the ERR result decides the final text. None of them set objControl, so a page whose
            ' only hits are ERR gets no focus call.
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "01", "HJERR", "ERRCD", "正誤 = '×' ") Then
                Me.J0001MK.Text = "ERR"
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "02", "HJERR", "ERRCD", "正誤 = '×' ") Then
                Me.J0021MK.Text = "ERR"
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "03", "HJERR", "ERRCD", "正誤 = '×' ") Then
                Me.J0022MK.Text = "ERR"
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "04", "HJERR", "ERRCD", "正誤 = '×' ") Then
                Me.J0023MK.Text = "ERR"
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "06", "HJERR", "ERRCD", "正誤 = '×' ") Then
                Me.J0025MK.Text = "ERR"
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "07", "HJERR", "ERRCD", "正誤 = '×' ") Then
                Me.J0026MK.Text = "ERR"
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "08", "HJERR", "ERRCD", "正誤 = '×' ") Then
                Me.J0027MK.Text = "ERR"
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "09", "HJERR", "ERRCD", "正誤 = '×' ") Then
                Me.J0028MK.Text = "ERR"
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "10", "HJERR", "ERRCD", "正誤 = '×' ") Then
                Me.J0029MK.Text = "ERR"
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "11", "HJERR", "ERRCD", "正誤 = '×' ") Then
                Me.J0041MK.Text = "ERR"
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "12", "HJERR", "ERRCD", "正誤 = '×' ") Then
                Me.J0042MK.Text = "ERR"
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "13", "HJERR", "ERRCD", "正誤 = '×' ") Then
                Me.J0043MK.Text = "ERR"
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "15", "HJERR", "ERRCD", "正誤 = '×' ") Then
                Me.J0045MK.Text = "ERR"
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "16", "HJERR", "ERRCD", "正誤 = '×' ") Then
                Me.J0046MK.Text = "ERR"
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "17", "HJERR", "ERRCD", "正誤 = '×' ") Then
                Me.J0047MK.Text = "ERR"
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "18", "HJERR", "ERRCD", "正誤 = '×' ") Then
                Me.J0048MK.Text = "ERR"
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "19", "HJERR", "ERRCD", "正誤 = '×' ") Then
                Me.J0049MK.Text = "ERR"
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "30", "HJERR", "ERRCD", "正誤 = '×' ") Then
                Me.J0081MK.Text = "ERR"
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "31", "HJERR", "ERRCD", "正誤 = '×' ") Then
                Me.J0082MK.Text = "ERR"
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "32", "HJERR", "ERRCD", "正誤 = '×' ") Then
                Me.J0083MK.Text = "ERR"
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "33", "HJERR", "ERRCD", "正誤 = '×' ") Then
                Me.J0085MK.Text = "ERR"
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "34", "HJERR", "ERRCD", "正誤 = '×' ") Then
                Me.J0086MK.Text = "ERR"
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "35", "HJERR", "ERRCD", "正誤 = '×' ") Then
                Me.J0088MK.Text = "ERR"
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "36", "HJERR", "ERRCD", "正誤 = '×' ") Then
                Me.J0089MK.Text = "ERR"
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "37", "HJERR", "ERRCD", "正誤 = '×' ") Then
                Me.J0101MK.Text = "ERR"
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "38", "HJERR", "ERRCD", "正誤 = '×' ") Then
                Me.J0102MK.Text = "ERR"
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "39", "HJERR", "ERRCD", "正誤 = '×' ") Then
                Me.J0103MK.Text = "ERR"
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "40", "HJERR", "ERRCD", "正誤 = '×' ") Then
                Me.J0105MK.Text = "ERR"
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "41", "HJERR", "ERRCD", "正誤 = '×' ") Then
                Me.J0106MK.Text = "ERR"
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "42", "HJERR", "ERRCD", "正誤 = '×' ") Then
                Me.J0108MK.Text = "ERR"
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "43", "HJERR", "ERRCD", "正誤 = '×' ") Then
                Me.J0109MK.Text = "ERR"
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "49", "HJERR", "ERRCD", "正誤 = '×' ") Then
                Me.J0191MK.Text = "ERR"
            End If
            If iClsCheck.Exist(1, ERRCDSHUBETSU & "50", "HJERR", "ERRCD", "正誤 = '×' ") Then
                Me.J0192MK.Text = "ERR"
            End If

            ' Focus is called only when one of the first ten '△' lookups hit; otherwise no control
            ' is focused by this method.
            If objControl IsNot Nothing Then
                objControl.Focus()
            End If

            '入力内容エラーがある
            pm.gikbn1 = 2

            ' pm.gikbn1 is set to 2 just above, and pm is stored under "Param" before Window_Open
            ' is called. The error print page is requested even when no marker was set.
            Session("Param") = pm

            '画面遷移先をブランクで開く　【エラー出力】
            Call Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            ' True is assigned only after Window_Open returns, so an exception in any earlier step
            ' leaves the result False.
            Data_Check = True

        Catch ex As Exception
            ' The exception is reported through JMsgBox with the method name instead of being
            ' rethrown, so the method still returns normally, with False.
            JMsgBox("Data_Check", ex.Message)
        Finally

            ' Close runs here on both success and failure, pairing with Open above.
            iClsCheck.Close()

        End Try
        ' Returns the value held in the function-name variable, which is False unless the Try
        ' reached its final assignment.
        Return Data_Check
    End Function
    ''' <summary>
    ''' Builds one SELECT on JISY08K7 and returns it as a string without running it. The statement
    ''' reads the key columns, the J-numbered data columns and UPDCHK for the row matching gﾈﾝﾄﾞ,
    ''' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gskbn1.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim strSQL As String

        'SELECT句の編集
        strSQL = ""

        strSQL = "select "

        ' Each column is aliased with a tb1_ prefix, so code reading the result must use names
        ' such as tb1_J0011 rather than the bare column name. The list is grouped rather than
        ' sorted, so search it before adding a column to avoid a duplicate alias.
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.KBN as tb1_KBN"
        strSQL += ",tb1.J0011 as tb1_J0011"
        strSQL += ",tb1.J0012 as tb1_J0012"
        strSQL += ",tb1.J0015 as tb1_J0015"
        strSQL += ",tb1.J0016 as tb1_J0016"
        strSQL += ",tb1.J0017 as tb1_J0017"
        strSQL += ",tb1.J0031 as tb1_J0031"
        strSQL += ",tb1.J0032 as tb1_J0032"
        strSQL += ",tb1.J0035 as tb1_J0035"
        strSQL += ",tb1.J0036 as tb1_J0036"
        strSQL += ",tb1.J0037 as tb1_J0037"
        strSQL += ",tb1.J0051 as tb1_J0051"
        strSQL += ",tb1.J0052 as tb1_J0052"
        strSQL += ",tb1.J0055 as tb1_J0055"
        strSQL += ",tb1.J0056 as tb1_J0056"
        strSQL += ",tb1.J0057 as tb1_J0057"
        strSQL += ",tb1.J0071 as tb1_J0071"
        strSQL += ",tb1.J0072 as tb1_J0072"
        strSQL += ",tb1.J0075 as tb1_J0075"
        strSQL += ",tb1.J0076 as tb1_J0076"
        strSQL += ",tb1.J0091 as tb1_J0091"
        strSQL += ",tb1.J0092 as tb1_J0092"
        strSQL += ",tb1.J0095 as tb1_J0095"
        strSQL += ",tb1.J0096 as tb1_J0096"
        strSQL += ",tb1.J0111 as tb1_J0111"
        strSQL += ",tb1.J0112 as tb1_J0112"
        strSQL += ",tb1.J0115 as tb1_J0115"
        strSQL += ",tb1.J0116 as tb1_J0116"
        strSQL += ",tb1.J0131 as tb1_J0131"
        strSQL += ",tb1.J0132 as tb1_J0132"
        strSQL += ",tb1.J0135 as tb1_J0135"
        strSQL += ",tb1.J0136 as tb1_J0136"
        strSQL += ",tb1.J0137 as tb1_J0137"
        strSQL += ",tb1.J0141 as tb1_J0141"
        strSQL += ",tb1.J0142 as tb1_J0142"
        strSQL += ",tb1.J0145 as tb1_J0145"
        strSQL += ",tb1.J0146 as tb1_J0146"
        strSQL += ",tb1.J0147 as tb1_J0147"
        strSQL += ",tb1.J0161 as tb1_J0161"
        strSQL += ",tb1.J0162 as tb1_J0162"
        strSQL += ",tb1.J0165 as tb1_J0165"
        strSQL += ",tb1.J0166 as tb1_J0166"
        strSQL += ",tb1.J0167 as tb1_J0167"
        strSQL += ",tb1.J0171 as tb1_J0171"
        strSQL += ",tb1.J0172 as tb1_J0172"
        strSQL += ",tb1.J0175 as tb1_J0175"
        strSQL += ",tb1.J0176 as tb1_J0176"
        strSQL += ",tb1.J0177 as tb1_J0177"
        strSQL += ",tb1.J0001 as tb1_J0001"
        strSQL += ",tb1.J0013 as tb1_J0013"
        strSQL += ",tb1.J0018 as tb1_J0018"
        strSQL += ",tb1.J0019 as tb1_J0019"
        strSQL += ",tb1.J0021 as tb1_J0021"
        strSQL += ",tb1.J0022 as tb1_J0022"
        strSQL += ",tb1.J0023 as tb1_J0023"
        strSQL += ",tb1.J0025 as tb1_J0025"
        strSQL += ",tb1.J0026 as tb1_J0026"
        strSQL += ",tb1.J0027 as tb1_J0027"
        strSQL += ",tb1.J0028 as tb1_J0028"
        strSQL += ",tb1.J0029 as tb1_J0029"
        strSQL += ",tb1.J0033 as tb1_J0033"
        strSQL += ",tb1.J0038 as tb1_J0038"
        strSQL += ",tb1.J0039 as tb1_J0039"
        strSQL += ",tb1.J0041 as tb1_J0041"
        strSQL += ",tb1.J0042 as tb1_J0042"
        strSQL += ",tb1.J0043 as tb1_J0043"
        strSQL += ",tb1.J0045 as tb1_J0045"
        strSQL += ",tb1.J0046 as tb1_J0046"
        strSQL += ",tb1.J0047 as tb1_J0047"
        strSQL += ",tb1.J0048 as tb1_J0048"
        strSQL += ",tb1.J0049 as tb1_J0049"
        strSQL += ",tb1.J0053 as tb1_J0053"
        strSQL += ",tb1.J0058 as tb1_J0058"
        strSQL += ",tb1.J0059 as tb1_J0059"
        strSQL += ",tb1.J0061 as tb1_J0061"
        strSQL += ",tb1.J0062 as tb1_J0062"
        strSQL += ",tb1.J0063 as tb1_J0063"
        strSQL += ",tb1.J0073 as tb1_J0073"
        strSQL += ",tb1.J0078 as tb1_J0078"
        strSQL += ",tb1.J0079 as tb1_J0079"
        strSQL += ",tb1.J0081 as tb1_J0081"
        strSQL += ",tb1.J0082 as tb1_J0082"
        strSQL += ",tb1.J0083 as tb1_J0083"
        strSQL += ",tb1.J0085 as tb1_J0085"
        strSQL += ",tb1.J0086 as tb1_J0086"
        strSQL += ",tb1.J0088 as tb1_J0088"
        strSQL += ",tb1.J0089 as tb1_J0089"
        strSQL += ",tb1.J0093 as tb1_J0093"
        strSQL += ",tb1.J0098 as tb1_J0098"
        strSQL += ",tb1.J0099 as tb1_J0099"
        strSQL += ",tb1.J0101 as tb1_J0101"
        strSQL += ",tb1.J0102 as tb1_J0102"
        strSQL += ",tb1.J0103 as tb1_J0103"
        strSQL += ",tb1.J0105 as tb1_J0105"
        strSQL += ",tb1.J0106 as tb1_J0106"
        strSQL += ",tb1.J0108 as tb1_J0108"
        strSQL += ",tb1.J0109 as tb1_J0109"
        strSQL += ",tb1.J0113 as tb1_J0113"
        strSQL += ",tb1.J0118 as tb1_J0118"
        strSQL += ",tb1.J0119 as tb1_J0119"
        strSQL += ",tb1.J0121 as tb1_J0121"
        strSQL += ",tb1.J0122 as tb1_J0122"
        strSQL += ",tb1.J0123 as tb1_J0123"
        strSQL += ",tb1.J0133 as tb1_J0133"
        strSQL += ",tb1.J0138 as tb1_J0138"
        strSQL += ",tb1.J0139 as tb1_J0139"
        strSQL += ",tb1.J0143 as tb1_J0143"
        strSQL += ",tb1.J0148 as tb1_J0148"
        strSQL += ",tb1.J0149 as tb1_J0149"
        strSQL += ",tb1.J0151 as tb1_J0151"
        strSQL += ",tb1.J0152 as tb1_J0152"
        strSQL += ",tb1.J0163 as tb1_J0163"
        strSQL += ",tb1.J0168 as tb1_J0168"
        strSQL += ",tb1.J0169 as tb1_J0169"
        strSQL += ",tb1.J0173 as tb1_J0173"
        strSQL += ",tb1.J0178 as tb1_J0178"
        strSQL += ",tb1.J0179 as tb1_J0179"
        strSQL += ",tb1.J0181 as tb1_J0181"
        strSQL += ",tb1.J0182 as tb1_J0182"
        strSQL += ",tb1.J0191 as tb1_J0191"
        strSQL += ",tb1.J0192 as tb1_J0192"
        strSQL += ",tb1.J0193 as tb1_J0193"
        strSQL += ",tb1.UPDCHK as tb1_UPDCHK"

        strSQL += " from JISY08K7 as tb1"

        ' gﾈﾝﾄﾞ is quoted as text, while TCD and HCD below are inserted unquoted from ToString, so
        ' those two values must render as plain numbers for the statement to parse.
        strSQL += "  where tb1.NENDO =  '" & Me.gﾈﾝﾄﾞ & "' "
        strSQL += " " & " and " & " tb1.TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' This piece ends without a trailing space, which works only because the next piece begins
        ' with " and ". Because of the between condition added next, an HCD outside 300 to 887
        ' returns no row even when it equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.
        strSQL += " " & " and " & " tb1.HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""

        '2009/10/01 CHG START
        strSQL += " and " & " tb1.HCD between 300 and 887 "
        '2009/10/01 CHG END

        strSQL += " and " & " tb1.KBN = '" & Me.gskbn1 & "'"

        ' Example: with TCD 13, HCD 301 and gskbn1 "7221", the statement ends "tb1.TCD = 13 and
        ' tb1.HCD = 301 and tb1.HCD between 300 and 887 and tb1.KBN = '7221';".
        strSQL += ";"

        Return strSQL

    End Function

End Class
