' Checks one data set for errors and warnings, marks the matching on-screen fields, and opens a
' print window that lists the errors; it also builds the query that reads the same record back
' from JISY08K7. Data_Check passes the page's key values (gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gdiv) to a ClsCheck instance. It runs that instance's check sequence and then asks
' it, code by code, whether HJERR holds a row for each error code. Both methods depend on gskbn1:
' it picks the error-code prefix in Data_Check and the KBN filter in Sql_Select_Set. The result of
' each lookup goes into the page's marker controls as "CHK" for a △ row or "ERR" for a × row.
Imports Microsoft.AspNet.Identity
Imports Microsoft.AspNet.Identity.Owin
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls
Imports Microsoft.Reporting.WebForms


Partial Public Class J070411画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns True once every step has run without an exception, even when fields were flagged as
    ''' CHK or ERR, so the return value reports whether the check ran and not whether the data is
    ''' clean. It returns False only through the Catch path.
    ''' </summary>
    Private Function Data_Check() As Boolean
        Data_Check = False

        ' The check object takes the page's current key values before any check runs, so every
        ' later call works on the same year, month and numbers that the page holds. Open is called
        ' outside the Try, so an exception it throws goes to the caller instead of JMsgBox, and
        ' Finally does not call Close.
        Dim db13 As New ClsCheck
        db13.Open()
        db13.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        db13.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        db13.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        db13.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        db13.gdiv = gdiv

        ' Holds the first input box whose warning was found. It stays Nothing when no
        ' focus-bearing warning exists, and then focus is left unchanged.
        Dim wFOCUS As TextBox = Nothing

        Try

            '初期化
            J0001MK.Text = "" : J0011MK.Text = "" : J0013MK.Text = "" : J0021MK.Text = ""
            ' Every marker is blanked on each call, so a CHK or ERR from an earlier run cannot
            ' remain once its condition is gone. Each marker set below starts from an empty value.
            J0022MK.Text = "" : J0023MK.Text = "" : J0025MK.Text = ""
            J0026MK.Text = "" : J0027MK.Text = "" : J0028MK.Text = ""
            J0029MK.Text = "" : J0031MK.Text = "" : J0033MK.Text = ""
            J0041MK.Text = "" : J0042MK.Text = "" : J0043MK.Text = ""
            J0045MK.Text = "" : J0046MK.Text = "" : J0047MK.Text = ""
            J0048MK.Text = "" : J0049MK.Text = "" : J0051MK.Text = ""
            J0053MK.Text = "" : J0071MK.Text = "" : J0073MK.Text = ""
            J0081MK.Text = "" : J0082MK.Text = "" : J0083MK.Text = ""
            J0085MK.Text = "" : J0086MK.Text = "" : J0088MK.Text = ""
            J0089MK.Text = "" : J0091MK.Text = "" : J0093MK.Text = ""
            J0101MK.Text = "" : J0102MK.Text = "" : J0103MK.Text = ""
            J0105MK.Text = "" : J0106MK.Text = "" : J0108MK.Text = ""
            J0109MK.Text = "" : J0111MK.Text = "" : J0113MK.Text = ""
            J0131MK.Text = "" : J0133MK.Text = "" : J0141MK.Text = ""
            J0143MK.Text = "" : J0161MK.Text = "" : J0163MK.Text = ""
            J0171MK.Text = "" : J0173MK.Text = "" : J0191MK.Text = ""
            J0192MK.Text = ""
            wFOCUS = Nothing

            ' These four calls run in a fixed order before any Exist lookup, so the lookups that
            ' follow read the HJERR rows produced by this run for the current gskbn1.
            db13.HJERR削()
            db13.HJERRW削()
            db13.J070411CHK(0, gskbn1)
            db13.HJERR作(58)

            ' Turns the gskbn1 code into the prefix of the error codes stored in HJERR. An
            ' unlisted gskbn1 keeps the default "EJ74A", the same as "7411". "7416" maps to
            ' "EJ74G", so the letter F is never used. For example, gskbn1 = "7413" gives "EJ74C",
            ' and the first lookup below then searches for "EJ74C25".
            Dim FLD_PREFIX As String = "EJ74A"
            Select Case gskbn1
                Case "7411"
                    FLD_PREFIX = "EJ74A"
                Case "7412"
                    FLD_PREFIX = "EJ74B"
                Case "7413"
                    FLD_PREFIX = "EJ74C"
                Case "7414"
                    FLD_PREFIX = "EJ74D"
                Case "7415"
                    FLD_PREFIX = "EJ74E"
                Case "7416"
                    FLD_PREFIX = "EJ74G"
                Case "7417"
                    FLD_PREFIX = "EJ74H"
                Case "7418"
                    FLD_PREFIX = "EJ74I"
                Case "7419"
                    FLD_PREFIX = "EJ74J"
                Case "741A"
                    FLD_PREFIX = "EJ74K"
            End Select


            ' This first block of △ warnings sets CHK and also records the input box for focus.
            ' Their order decides which box wins: if both codes 27 and 57 are present, focus goes
            ' to J0031 and not to J0161, because code 27 is tested first.
            If db13.Exist(1, FLD_PREFIX & "25", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0011MK.Text = "CHK"
                If wFOCUS Is Nothing Then wFOCUS = J0011
            End If
            If db13.Exist(1, FLD_PREFIX & "27", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0031MK.Text = "CHK"
                If wFOCUS Is Nothing Then wFOCUS = J0031
            End If
            If db13.Exist(1, FLD_PREFIX & "29", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0051MK.Text = "CHK"
                If wFOCUS Is Nothing Then wFOCUS = J0051
            End If
            If db13.Exist(1, FLD_PREFIX & "44", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0071MK.Text = "CHK"
                If wFOCUS Is Nothing Then wFOCUS = J0071
            End If
            If db13.Exist(1, FLD_PREFIX & "46", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0091MK.Text = "CHK"
                If wFOCUS Is Nothing Then wFOCUS = J0091
            End If
            If db13.Exist(1, FLD_PREFIX & "48", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0111MK.Text = "CHK"
                If wFOCUS Is Nothing Then wFOCUS = J0111
            End If
            If db13.Exist(1, FLD_PREFIX & "55", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0131MK.Text = "CHK"
                If wFOCUS Is Nothing Then wFOCUS = J0131
            End If
            If db13.Exist(1, FLD_PREFIX & "56", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0141MK.Text = "CHK"
                If wFOCUS Is Nothing Then wFOCUS = J0141
            End If
            If db13.Exist(1, FLD_PREFIX & "57", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0161MK.Text = "CHK"
                If wFOCUS Is Nothing Then wFOCUS = J0161
            End If
            If db13.Exist(1, FLD_PREFIX & "58", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0171MK.Text = "CHK"
                If wFOCUS Is Nothing Then wFOCUS = J0171
            End If
            ' This block of △ warnings sets CHK only and never moves focus, even when no earlier
            ' warning was found.
            If db13.Exist(1, FLD_PREFIX & "20", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0013MK.Text = "CHK"
            End If
            If db13.Exist(1, FLD_PREFIX & "21", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0023MK.Text = "CHK"
            End If
            If db13.Exist(1, FLD_PREFIX & "22", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0033MK.Text = "CHK"
            End If
            If db13.Exist(1, FLD_PREFIX & "23", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0043MK.Text = "CHK"
            End If
            If db13.Exist(1, FLD_PREFIX & "24", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0053MK.Text = "CHK"
            End If
            ' J0021MK and J0041MK can be set to CHK here and then to ERR by codes 02 and 11 below.
            ' The same holds for J0023MK, J0043MK, J0081MK and J0101MK.
            If db13.Exist(1, FLD_PREFIX & "26", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0021MK.Text = "CHK"
            End If
            If db13.Exist(1, FLD_PREFIX & "28", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0041MK.Text = "CHK"
            End If
            If db13.Exist(1, FLD_PREFIX & "51", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0133MK.Text = "CHK"
            End If
            If db13.Exist(1, FLD_PREFIX & "52", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0143MK.Text = "CHK"
            End If
            If db13.Exist(1, FLD_PREFIX & "53", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0163MK.Text = "CHK"
            End If
            If db13.Exist(1, FLD_PREFIX & "54", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0173MK.Text = "CHK"
            End If
            If db13.Exist(1, FLD_PREFIX & "45", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0081MK.Text = "CHK"
            End If
            If db13.Exist(1, FLD_PREFIX & "47", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0101MK.Text = "CHK"
            End If
            ' The × error lookups run after all the △ lookups, so when a marker qualifies for
            ' both, the later assignment leaves ERR in place. For example, codes "EJ74A26" △ and
            ' "EJ74A02" × together end with J0021MK = "ERR". None of the × hits sets focus.
            If db13.Exist(1, FLD_PREFIX & "01", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0001MK.Text = "ERR"
            End If
            If db13.Exist(1, FLD_PREFIX & "02", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0021MK.Text = "ERR"
            End If
            If db13.Exist(1, FLD_PREFIX & "03", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0022MK.Text = "ERR"
            End If
            If db13.Exist(1, FLD_PREFIX & "04", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0023MK.Text = "ERR"
            End If
            If db13.Exist(1, FLD_PREFIX & "06", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0025MK.Text = "ERR"
            End If
            If db13.Exist(1, FLD_PREFIX & "07", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0026MK.Text = "ERR"
            End If
            If db13.Exist(1, FLD_PREFIX & "08", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0027MK.Text = "ERR"
            End If
            If db13.Exist(1, FLD_PREFIX & "09", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0028MK.Text = "ERR"
            End If
            If db13.Exist(1, FLD_PREFIX & "10", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0029MK.Text = "ERR"
            End If
            If db13.Exist(1, FLD_PREFIX & "11", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0041MK.Text = "ERR"
            End If
            If db13.Exist(1, FLD_PREFIX & "12", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0042MK.Text = "ERR"
            End If
            If db13.Exist(1, FLD_PREFIX & "13", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0043MK.Text = "ERR"
            End If
            If db13.Exist(1, FLD_PREFIX & "15", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0045MK.Text = "ERR"
            End If
            If db13.Exist(1, FLD_PREFIX & "16", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0046MK.Text = "ERR"
            End If
            If db13.Exist(1, FLD_PREFIX & "17", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0047MK.Text = "ERR"
            End If
            If db13.Exist(1, FLD_PREFIX & "18", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0048MK.Text = "ERR"
            End If
            If db13.Exist(1, FLD_PREFIX & "19", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0049MK.Text = "ERR"
            End If
            If db13.Exist(1, FLD_PREFIX & "30", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0081MK.Text = "ERR"
            End If
            If db13.Exist(1, FLD_PREFIX & "31", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0082MK.Text = "ERR"
            End If
            If db13.Exist(1, FLD_PREFIX & "32", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0083MK.Text = "ERR"
            End If
            If db13.Exist(1, FLD_PREFIX & "33", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0085MK.Text = "ERR"
            End If
            If db13.Exist(1, FLD_PREFIX & "34", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0086MK.Text = "ERR"
            End If
            If db13.Exist(1, FLD_PREFIX & "35", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0088MK.Text = "ERR"
            End If
            If db13.Exist(1, FLD_PREFIX & "36", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0089MK.Text = "ERR"
            End If
            If db13.Exist(1, FLD_PREFIX & "37", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0101MK.Text = "ERR"
            End If
            If db13.Exist(1, FLD_PREFIX & "38", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0102MK.Text = "ERR"
            End If
            If db13.Exist(1, FLD_PREFIX & "39", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0103MK.Text = "ERR"
            End If
            If db13.Exist(1, FLD_PREFIX & "40", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0105MK.Text = "ERR"
            End If
            If db13.Exist(1, FLD_PREFIX & "41", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0106MK.Text = "ERR"
            End If
            If db13.Exist(1, FLD_PREFIX & "42", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0108MK.Text = "ERR"
            End If
            If db13.Exist(1, FLD_PREFIX & "43", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0109MK.Text = "ERR"
            End If
            ' Codes 49 and 50 set markers J0191MK and J0192MK, which no warning lookup uses.
            If db13.Exist(1, FLD_PREFIX & "49", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0191MK.Text = "ERR"
            End If
            If db13.Exist(1, FLD_PREFIX & "50", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0192MK.Text = "ERR"
            End If

            ' Focus is set only when one of the first-block warnings was found. Errors alone leave
            ' the cursor where it was.
            If wFOCUS IsNot Nothing Then
                wFOCUS.Focus()
            End If

            ' pm is stored in Session after gikbn1 is set to 2, so the page opened next reads the
            ' updated parameter object from the session.
            pm.gikbn1 = 2   '帳票種類区分
            Session("Param") = pm    'パラメタ

            ' The error print window opens on every successful run, including runs where no marker
            ' was set.
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            ' This line is reached only after every lookup and the window call have finished
            ' without an exception.
            Data_Check = True

        Catch ex As Exception
            ' The method name and exception text are shown to the user, and the function result
            ' keeps the False set at the start. Markers already set before the failure stay on
            ' screen.
            JMsgBox("Data_Check", ex.Message)
        Finally
            ' Runs on both the success path and the exception path, once Open has succeeded.
            db13.Close()
        End Try
    End Function

    ''' <summary>
    ''' Builds a SELECT for one JISY08K7 row set, keyed by year, TCD, HCD and KBN, from the same
    ''' page values that Data_Check uses. It returns the SQL text and does not run it. Values are
    ''' joined directly into the text: NENDO and KBN are quoted as strings, and TCD and HCD are
    ''' written unquoted as numbers.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Sql_Select_Set = ""

        '更新対象のデータを抽出する
        Sql_Select_Set = "select "

        ' Every column is given a "tb1_" alias, so whatever reads the result must use names such
        ' as tb1_J0011 and not the bare column names. The column order here is not numeric.
        Sql_Select_Set &= " tb1.NENDO as tb1_NENDO"
        Sql_Select_Set &= ",tb1.TCD as tb1_TCD"
        Sql_Select_Set &= ",tb1.HCD as tb1_HCD"
        Sql_Select_Set &= ",tb1.KBN as tb1_KBN"
        Sql_Select_Set &= ",tb1.J0011 as tb1_J0011"
        Sql_Select_Set &= ",tb1.J0012 as tb1_J0012"
        Sql_Select_Set &= ",tb1.J0015 as tb1_J0015"
        Sql_Select_Set &= ",tb1.J0016 as tb1_J0016"
        Sql_Select_Set &= ",tb1.J0017 as tb1_J0017"
        Sql_Select_Set &= ",tb1.J0031 as tb1_J0031"
        Sql_Select_Set &= ",tb1.J0032 as tb1_J0032"
        Sql_Select_Set &= ",tb1.J0035 as tb1_J0035"
        Sql_Select_Set &= ",tb1.J0036 as tb1_J0036"
        Sql_Select_Set &= ",tb1.J0037 as tb1_J0037"
        Sql_Select_Set &= ",tb1.J0051 as tb1_J0051"
        Sql_Select_Set &= ",tb1.J0052 as tb1_J0052"
        Sql_Select_Set &= ",tb1.J0055 as tb1_J0055"
        Sql_Select_Set &= ",tb1.J0056 as tb1_J0056"
        Sql_Select_Set &= ",tb1.J0057 as tb1_J0057"
        Sql_Select_Set &= ",tb1.J0071 as tb1_J0071"
        Sql_Select_Set &= ",tb1.J0072 as tb1_J0072"
        Sql_Select_Set &= ",tb1.J0075 as tb1_J0075"
        Sql_Select_Set &= ",tb1.J0076 as tb1_J0076"
        Sql_Select_Set &= ",tb1.J0091 as tb1_J0091"
        Sql_Select_Set &= ",tb1.J0092 as tb1_J0092"
        Sql_Select_Set &= ",tb1.J0095 as tb1_J0095"
        Sql_Select_Set &= ",tb1.J0096 as tb1_J0096"
        Sql_Select_Set &= ",tb1.J0111 as tb1_J0111"
        Sql_Select_Set &= ",tb1.J0112 as tb1_J0112"
        Sql_Select_Set &= ",tb1.J0115 as tb1_J0115"
        Sql_Select_Set &= ",tb1.J0116 as tb1_J0116"
        Sql_Select_Set &= ",tb1.J0131 as tb1_J0131"
        Sql_Select_Set &= ",tb1.J0132 as tb1_J0132"
        Sql_Select_Set &= ",tb1.J0135 as tb1_J0135"
        Sql_Select_Set &= ",tb1.J0136 as tb1_J0136"
        Sql_Select_Set &= ",tb1.J0137 as tb1_J0137"
        Sql_Select_Set &= ",tb1.J0141 as tb1_J0141"
        Sql_Select_Set &= ",tb1.J0142 as tb1_J0142"
        Sql_Select_Set &= ",tb1.J0145 as tb1_J0145"
        Sql_Select_Set &= ",tb1.J0146 as tb1_J0146"
        Sql_Select_Set &= ",tb1.J0147 as tb1_J0147"
        Sql_Select_Set &= ",tb1.J0161 as tb1_J0161"
        Sql_Select_Set &= ",tb1.J0162 as tb1_J0162"
        Sql_Select_Set &= ",tb1.J0165 as tb1_J0165"
        Sql_Select_Set &= ",tb1.J0166 as tb1_J0166"
        Sql_Select_Set &= ",tb1.J0167 as tb1_J0167"
        Sql_Select_Set &= ",tb1.J0171 as tb1_J0171"
        Sql_Select_Set &= ",tb1.J0172 as tb1_J0172"
        Sql_Select_Set &= ",tb1.J0175 as tb1_J0175"
        Sql_Select_Set &= ",tb1.J0176 as tb1_J0176"
        Sql_Select_Set &= ",tb1.J0177 as tb1_J0177"
        Sql_Select_Set &= ",tb1.J0001 as tb1_J0001"
        Sql_Select_Set &= ",tb1.J0013 as tb1_J0013"
        Sql_Select_Set &= ",tb1.J0018 as tb1_J0018"
        Sql_Select_Set &= ",tb1.J0019 as tb1_J0019"
        Sql_Select_Set &= ",tb1.J0021 as tb1_J0021"
        Sql_Select_Set &= ",tb1.J0022 as tb1_J0022"
        Sql_Select_Set &= ",tb1.J0023 as tb1_J0023"
        Sql_Select_Set &= ",tb1.J0025 as tb1_J0025"
        Sql_Select_Set &= ",tb1.J0026 as tb1_J0026"
        Sql_Select_Set &= ",tb1.J0027 as tb1_J0027"
        Sql_Select_Set &= ",tb1.J0028 as tb1_J0028"
        Sql_Select_Set &= ",tb1.J0029 as tb1_J0029"
        Sql_Select_Set &= ",tb1.J0033 as tb1_J0033"
        Sql_Select_Set &= ",tb1.J0038 as tb1_J0038"
        Sql_Select_Set &= ",tb1.J0039 as tb1_J0039"
        Sql_Select_Set &= ",tb1.J0041 as tb1_J0041"
        Sql_Select_Set &= ",tb1.J0042 as tb1_J0042"
        Sql_Select_Set &= ",tb1.J0043 as tb1_J0043"
        Sql_Select_Set &= ",tb1.J0045 as tb1_J0045"
        Sql_Select_Set &= ",tb1.J0046 as tb1_J0046"
        Sql_Select_Set &= ",tb1.J0047 as tb1_J0047"
        Sql_Select_Set &= ",tb1.J0048 as tb1_J0048"
        Sql_Select_Set &= ",tb1.J0049 as tb1_J0049"
        Sql_Select_Set &= ",tb1.J0053 as tb1_J0053"
        Sql_Select_Set &= ",tb1.J0058 as tb1_J0058"
        Sql_Select_Set &= ",tb1.J0059 as tb1_J0059"
        Sql_Select_Set &= ",tb1.J0061 as tb1_J0061"
        Sql_Select_Set &= ",tb1.J0062 as tb1_J0062"
        Sql_Select_Set &= ",tb1.J0063 as tb1_J0063"
        Sql_Select_Set &= ",tb1.J0073 as tb1_J0073"
        Sql_Select_Set &= ",tb1.J0078 as tb1_J0078"
        Sql_Select_Set &= ",tb1.J0079 as tb1_J0079"
        Sql_Select_Set &= ",tb1.J0081 as tb1_J0081"
        Sql_Select_Set &= ",tb1.J0082 as tb1_J0082"
        Sql_Select_Set &= ",tb1.J0083 as tb1_J0083"
        Sql_Select_Set &= ",tb1.J0085 as tb1_J0085"
        Sql_Select_Set &= ",tb1.J0086 as tb1_J0086"
        Sql_Select_Set &= ",tb1.J0088 as tb1_J0088"
        Sql_Select_Set &= ",tb1.J0089 as tb1_J0089"
        Sql_Select_Set &= ",tb1.J0093 as tb1_J0093"
        Sql_Select_Set &= ",tb1.J0098 as tb1_J0098"
        Sql_Select_Set &= ",tb1.J0099 as tb1_J0099"
        Sql_Select_Set &= ",tb1.J0101 as tb1_J0101"
        Sql_Select_Set &= ",tb1.J0102 as tb1_J0102"
        Sql_Select_Set &= ",tb1.J0103 as tb1_J0103"
        Sql_Select_Set &= ",tb1.J0105 as tb1_J0105"
        Sql_Select_Set &= ",tb1.J0106 as tb1_J0106"
        Sql_Select_Set &= ",tb1.J0108 as tb1_J0108"
        Sql_Select_Set &= ",tb1.J0109 as tb1_J0109"
        Sql_Select_Set &= ",tb1.J0113 as tb1_J0113"
        Sql_Select_Set &= ",tb1.J0118 as tb1_J0118"
        Sql_Select_Set &= ",tb1.J0119 as tb1_J0119"
        Sql_Select_Set &= ",tb1.J0121 as tb1_J0121"
        Sql_Select_Set &= ",tb1.J0122 as tb1_J0122"
        Sql_Select_Set &= ",tb1.J0123 as tb1_J0123"
        Sql_Select_Set &= ",tb1.J0133 as tb1_J0133"
        Sql_Select_Set &= ",tb1.J0138 as tb1_J0138"
        Sql_Select_Set &= ",tb1.J0139 as tb1_J0139"
        Sql_Select_Set &= ",tb1.J0143 as tb1_J0143"
        Sql_Select_Set &= ",tb1.J0148 as tb1_J0148"
        Sql_Select_Set &= ",tb1.J0149 as tb1_J0149"
        Sql_Select_Set &= ",tb1.J0151 as tb1_J0151"
        Sql_Select_Set &= ",tb1.J0152 as tb1_J0152"
        Sql_Select_Set &= ",tb1.J0163 as tb1_J0163"
        Sql_Select_Set &= ",tb1.J0168 as tb1_J0168"
        Sql_Select_Set &= ",tb1.J0169 as tb1_J0169"
        Sql_Select_Set &= ",tb1.J0173 as tb1_J0173"
        Sql_Select_Set &= ",tb1.J0178 as tb1_J0178"
        Sql_Select_Set &= ",tb1.J0179 as tb1_J0179"
        Sql_Select_Set &= ",tb1.J0181 as tb1_J0181"
        Sql_Select_Set &= ",tb1.J0182 as tb1_J0182"
        Sql_Select_Set &= ",tb1.J0191 as tb1_J0191"
        Sql_Select_Set &= ",tb1.J0192 as tb1_J0192"
        Sql_Select_Set &= ",tb1.J0193 as tb1_J0193"
        ' UPDCHK is read together with the data columns, so it is returned along with the row.
        Sql_Select_Set &= ",tb1.UPDCHK as tb1_UPDCHK"
        Sql_Select_Set &= " from JISY08K7 as tb1"
        ' HCD must equal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and also lie between 300 and 887 inclusive. A number outside
        ' that range, such as 250, therefore returns no rows even if a matching record exists.
        ' NENDO is compared as a quoted string, so gﾈﾝﾄﾞ must match the stored text exactly.
        Sql_Select_Set &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " &
                          " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " &
                          " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "" &
                          " and " &
                          " tb1.HCD between 300 and 887 " &
                          " and  tb1.KBN = '" & gskbn1 & "'"
        ' The statement ends with a semicolon after the WHERE clause, so nothing can be appended
        ' to this SQL text as it stands.
        Sql_Select_Set &= ";"

    End Function

End Class
