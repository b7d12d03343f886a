' Validates the entered figures for one record and builds the select query that loads that record.
' Data_Check hands the page's year, month, prefecture, insurer and division keys to a ClsCheck
' instance and runs its check routines. It then asks whether each error code exists in HJERR with
' status '△' or '×'. A hit puts "CHK" or "ERR" into the matching marker label, and the page
' focuses the first textbox whose check was flagged. It then stores the print parameter in session
' and opens the error print page. Sql_Select_Set returns a query on JISY083 for the same year,
' prefecture and insurer keys.
Imports System.Web.UI.WebControls

Partial Public Class J07016画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns True when the whole check sequence runs and the error print page is opened, whether
    ''' or not any check was hit. It returns False only when an exception is caught. Callers
    ''' therefore learn that the check ran, not that the data passed; the marker labels and HJERR
    ''' hold the outcome.
    ''' </summary>
    Private Function Data_Check() As Boolean
        Data_Check = False
        ' The helper is opened here and closed in Finally, so it is released on both the normal
        ' and the exception path.
        Dim cls As New ClsCheck

        cls.Open()

        ' The checker gets the page's current keys before any check call, so the checks and the
        ' Exist lookups below work on the same year, month, prefecture, insurer and division as
        ' the page.
        cls.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        cls.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        cls.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        cls.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        cls.gdiv = gdiv

        ' Holds the first textbox, in the order the '△' checks run, whose check was hit. It starts
        ' empty, so the first hit wins.
        Dim ErrTxt As TextBox = Nothing

        Try

            'ERR初期化
            J0011MK.Text = ""
            J0012MK.Text = ""
            J0013MK.Text = ""
            J0021MK.Text = ""
            J0022MK.Text = ""
            J0023MK.Text = ""
            J0024MK.Text = ""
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
            J0044MK.Text = ""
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
            J0001MK.Text = ""

            ErrTxt = Nothing
            ' These four calls run before any Exist query, and every Exist query below reads the
            ' HJERR table. Running the queries before these calls would read rows that do not
            ' belong to this run.
            cls.HJERR削()
            cls.HJERRW削()
            cls.J07016CHK(0)
            cls.HJERR作(80)

            '****************************************
            '照査‘仮実行
            '****************************************

            'NHK合結
            If cls.Exist(1, "EJ71625", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0011MK.Text = "CHK"
                If ErrTxt Is Nothing Then
                    ErrTxt = J0011
                End If
            End If
            If cls.Exist(1, "EJ71627", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0031MK.Text = "CHK"
                If ErrTxt Is Nothing Then
                    ErrTxt = J0031
                End If
            End If
            If cls.Exist(1, "EJ71629", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0051MK.Text = "CHK"
                If ErrTxt Is Nothing Then
                    ErrTxt = J0051
                End If
            End If

            'ケーブル合結
            If cls.Exist(1, "EJ71644", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0071MK.Text = "CHK"
                If ErrTxt Is Nothing Then
                    ErrTxt = J0071
                End If
            End If
            If cls.Exist(1, "EJ71646", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0091MK.Text = "CHK"
                If ErrTxt Is Nothing Then
                    ErrTxt = J0091
                End If
            End If
            If cls.Exist(1, "EJ71648", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0111MK.Text = "CHK"
                If ErrTxt Is Nothing Then
                    ErrTxt = J0111
                End If
            End If

            'ＤＶＤ合結
            If cls.Exist(1, "EJ71655", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0131MK.Text = "CHK"
                If ErrTxt Is Nothing Then
                    ErrTxt = J0131
                End If
            End If
            If cls.Exist(1, "EJ71656", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0141MK.Text = "CHK"
                If ErrTxt Is Nothing Then
                    ErrTxt = J0141
                End If
            End If
            If cls.Exist(1, "EJ71657", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0161MK.Text = "CHK"
                If ErrTxt Is Nothing Then
                    ErrTxt = J0161
                End If
            End If
            If cls.Exist(1, "EJ71658", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0171MK.Text = "CHK"
                If ErrTxt Is Nothing Then
                    ErrTxt = J0171
                End If
            End If


            'NHK実績
            If cls.Exist(1, "EJ71620", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0013MK.Text = "CHK"
            End If
            If cls.Exist(1, "EJ71621", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0023MK.Text = "CHK"
            End If
            If cls.Exist(1, "EJ71622", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0033MK.Text = "CHK"
            End If
            If cls.Exist(1, "EJ71623", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0043MK.Text = "CHK"
            End If
            If cls.Exist(1, "EJ71624", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0053MK.Text = "CHK"
            End If
            If cls.Exist(1, "EJ71626", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0021MK.Text = "CHK"
            End If
            If cls.Exist(1, "EJ71628", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0041MK.Text = "CHK"
            End If

            'ケーブル実績
            If cls.Exist(1, "EJ71651", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0133MK.Text = "CHK"
            End If
            If cls.Exist(1, "EJ71652", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0143MK.Text = "CHK"
            End If
            If cls.Exist(1, "EJ71653", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0163MK.Text = "CHK"
            End If
            If cls.Exist(1, "EJ71654", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0173MK.Text = "CHK"
            End If
            If cls.Exist(1, "EJ71645", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0081MK.Text = "CHK"
            End If
            If cls.Exist(1, "EJ71647", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0101MK.Text = "CHK"
            End If

            '番組制作、アーカイブ管理、ネット活用事業の合計
            'NHK
            If cls.Exist(1, "EJ71667", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0011MK.Text = "CHK"
                J0012MK.Text = "CHK"
                If ErrTxt Is Nothing Then
                    ErrTxt = J0012
                End If
            End If
            ' This block and the EJ71670 block mark their markers but set no focus target, unlike
            ' the neighbouring total checks.
            If cls.Exist(1, "EJ71668", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0021MK.Text = "CHK"
                J0022MK.Text = "CHK"
            End If
            If cls.Exist(1, "EJ71669", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0031MK.Text = "CHK"
                J0032MK.Text = "CHK"
                If ErrTxt Is Nothing Then
                    ErrTxt = J0032
                End If
            End If
            If cls.Exist(1, "EJ71670", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0041MK.Text = "CHK"
                J0042MK.Text = "CHK"
            End If
            If cls.Exist(1, "EJ71671", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0051MK.Text = "CHK"
                J0052MK.Text = "CHK"
                If ErrTxt Is Nothing Then
                    ErrTxt = J0052
                End If
            End If
            'ケーブル
            If cls.Exist(1, "EJ71677", "HJERR", "ERRCD", "正誤 = '△' ") = True Then

                J0131MK.Text = "CHK"
                J0132MK.Text = "CHK"
                If ErrTxt Is Nothing Then
                    ErrTxt = J0132
                End If
            End If
            If cls.Exist(1, "EJ71678", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0141MK.Text = "CHK"
                J0142MK.Text = "CHK"
                If ErrTxt Is Nothing Then
                    ErrTxt = J0142
                End If
            End If
            'DVD
            If cls.Exist(1, "EJ71679", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0161MK.Text = "CHK"
                J0162MK.Text = "CHK"
                If ErrTxt Is Nothing Then
                    ErrTxt = J0162
                End If
            End If
            If cls.Exist(1, "EJ71680", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0171MK.Text = "CHK"
                J0172MK.Text = "CHK"
                If ErrTxt Is Nothing Then
                    ErrTxt = J0172
                End If
            End If

            '****************************************
            'エラー‘仮実行
            '****************************************

            If cls.Exist(1, "EJ71601", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0001MK.Text = "ERR"
            End If
            If cls.Exist(1, "EJ71602", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0021MK.Text = "ERR"
            End If
            If cls.Exist(1, "EJ71603", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0022MK.Text = "ERR"
            End If
            If cls.Exist(1, "EJ71604", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0023MK.Text = "ERR"
            End If
            If cls.Exist(1, "EJ71605", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0024MK.Text = "ERR"
            End If
            If cls.Exist(1, "EJ71606", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0025MK.Text = "ERR"
            End If
            If cls.Exist(1, "EJ71607", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0026MK.Text = "ERR"
            End If
            If cls.Exist(1, "EJ71608", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0027MK.Text = "ERR"
            End If
            If cls.Exist(1, "EJ71609", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0028MK.Text = "ERR"
            End If
            If cls.Exist(1, "EJ71610", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0029MK.Text = "ERR"
            End If
            If cls.Exist(1, "EJ71611", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0041MK.Text = "ERR"
            End If
            If cls.Exist(1, "EJ71612", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0042MK.Text = "ERR"
            End If
            If cls.Exist(1, "EJ71613", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0043MK.Text = "ERR"
            End If
            If cls.Exist(1, "EJ71614", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0044MK.Text = "ERR"
            End If
            If cls.Exist(1, "EJ71615", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0045MK.Text = "ERR"
            End If
            If cls.Exist(1, "EJ71616", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0046MK.Text = "ERR"
            End If
            If cls.Exist(1, "EJ71617", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0047MK.Text = "ERR"
            End If
            If cls.Exist(1, "EJ71618", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0048MK.Text = "ERR"
            End If
            If cls.Exist(1, "EJ71619", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0049MK.Text = "ERR"
            End If
            If cls.Exist(1, "EJ71630", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0081MK.Text = "ERR"
            End If
            If cls.Exist(1, "EJ71631", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0082MK.Text = "ERR"
            End If
            If cls.Exist(1, "EJ71632", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0083MK.Text = "ERR"
            End If
            If cls.Exist(1, "EJ71633", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0085MK.Text = "ERR"
            End If
            If cls.Exist(1, "EJ71634", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0086MK.Text = "ERR"
            End If
            If cls.Exist(1, "EJ71635", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0088MK.Text = "ERR"
            End If
            If cls.Exist(1, "EJ71636", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0089MK.Text = "ERR"
            End If
            If cls.Exist(1, "EJ71637", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0101MK.Text = "ERR"
            End If
            If cls.Exist(1, "EJ71638", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0102MK.Text = "ERR"
            End If
            If cls.Exist(1, "EJ71639", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0103MK.Text = "ERR"
            End If
            If cls.Exist(1, "EJ71640", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0105MK.Text = "ERR"
            End If
            If cls.Exist(1, "EJ71641", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0106MK.Text = "ERR"
            End If
            If cls.Exist(1, "EJ71642", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0108MK.Text = "ERR"
            End If
            If cls.Exist(1, "EJ71643", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0109MK.Text = "ERR"
            End If
            If cls.Exist(1, "EJ71649", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0191MK.Text = "ERR"
            End If
            If cls.Exist(1, "EJ71650", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0192MK.Text = "ERR"
            End If


            '****************************************
            'エラー
            '****************************************

            If ErrTxt IsNot Nothing Then
                ErrTxt.Focus()
            End If

            'エラー帳票起動(詳細のみ)
            pm.gikbn1 = 2
            Session("Param") = pm

            ' The print window is opened on every run that gets this far, even when no marker was
            ' set.
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            ' This is reached only after the session value is stored and the window is requested,
            ' so True means the full sequence completed.
            Data_Check = True

        Catch ex As Exception
            ' On an exception the return value stays False from its initial assignment, and the
            ' marker labels keep whatever was written before the failure.
            Call JMsgBox("Data_Check", ex.Message)

        Finally

            ' Runs on both the success and the exception path, so the Close paired with the Open
            ' above always happens.
            cls.Close()

        End Try

    End Function

    ''' <summary>
    ''' Returns one SQL select statement as text and does not run it. The statement reads a single
    ''' key's record from JISY083, aliased tb1, and gives every column an alias with the prefix
    ''' "tb1_".
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim strSQL As String = ""

        ' The columns are not listed in numeric order; for example J0014 comes after J0017. A
        ' reader that looks columns up by alias does not depend on this order, but a reader that
        ' uses column position does.
        strSQL = "select "
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.J0011 as tb1_J0011"
        strSQL += ",tb1.J0012 as tb1_J0012"
        strSQL += ",tb1.J0015 as tb1_J0015"
        strSQL += ",tb1.J0016 as tb1_J0016"
        strSQL += ",tb1.J0017 as tb1_J0017"
        strSQL += ",tb1.J0014 as tb1_J0014"
        strSQL += ",tb1.J0031 as tb1_J0031"
        strSQL += ",tb1.J0032 as tb1_J0032"
        strSQL += ",tb1.J0035 as tb1_J0035"
        strSQL += ",tb1.J0036 as tb1_J0036"
        strSQL += ",tb1.J0037 as tb1_J0037"
        strSQL += ",tb1.J0034 as tb1_J0034"
        strSQL += ",tb1.J0051 as tb1_J0051"
        strSQL += ",tb1.J0052 as tb1_J0052"
        strSQL += ",tb1.J0055 as tb1_J0055"
        strSQL += ",tb1.J0056 as tb1_J0056"
        strSQL += ",tb1.J0057 as tb1_J0057"
        strSQL += ",tb1.J0054 as tb1_J0054"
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
        strSQL += ",tb1.J0134 as tb1_J0134"
        strSQL += ",tb1.J0135 as tb1_J0135"
        strSQL += ",tb1.J0136 as tb1_J0136"
        strSQL += ",tb1.J0137 as tb1_J0137"
        strSQL += ",tb1.J0141 as tb1_J0141"
        strSQL += ",tb1.J0142 as tb1_J0142"
        strSQL += ",tb1.J0144 as tb1_J0144"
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
        strSQL += ",tb1.J0024 as tb1_J0024"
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
        strSQL += ",tb1.J0044 as tb1_J0044"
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
        ' The ten input flag columns and UPDCHK are selected together with the data columns, so
        ' they come back from the same read as the figures.
        strSQL += ",tb1.入力フラグ01 as tb1_入力フラグ01"
        strSQL += ",tb1.入力フラグ02 as tb1_入力フラグ02"
        strSQL += ",tb1.入力フラグ03 as tb1_入力フラグ03"
        strSQL += ",tb1.入力フラグ04 as tb1_入力フラグ04"
        strSQL += ",tb1.入力フラグ05 as tb1_入力フラグ05"
        strSQL += ",tb1.入力フラグ06 as tb1_入力フラグ06"
        strSQL += ",tb1.入力フラグ07 as tb1_入力フラグ07"
        strSQL += ",tb1.入力フラグ08 as tb1_入力フラグ08"
        strSQL += ",tb1.入力フラグ09 as tb1_入力フラグ09"
        strSQL += ",tb1.入力フラグ10 as tb1_入力フラグ10"
        strSQL += ",tb1.UPDCHK as tb1_UPDCHK"
        strSQL += " from JISY083 as tb1"
        ' NENDO is compared as a quoted string, while TCD and HCD are appended unquoted as
        ' numbers. The extra range test accepts HCD values from 1 to 299, because 001 is read as
        ' the number 1. For example, with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 350 the HCD equality and the range cannot
        ' both hold, so the query returns no rows.
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                    & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                    & " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" _
                    & " and  tb1.HCD between 001 and 299"

        ' The statement is ended with a semicolon, and the string is returned as built.
        strSQL += ";"

        Return strSQL
    End Function

End Class
