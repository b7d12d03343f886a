' A data-entry page's check step and row query. Data_Check copies the key values held in this
' page's g-prefixed fields and gskbn1 into a ClsCheck object, runs its check routines, and then
' sets each field's MK marker to "CHK" or "ERR" by looking up error codes. It puts the cursor on
' the first flagged field, stores pm in Session and opens JPRINT.aspx to print the error list.
' Sql_Select_Set builds a SELECT on JISY08K7 from the same key fields, so both functions depend on
' those fields being set before they are called.
Imports System.Web
Imports System.Web.UI.WebControls

Partial Public Class J070311画
    Inherits System.Web.UI.Page


#Region " Functions"
    ''' <summary>
    ''' Returns True once the checks, marker updates and print window have all run, whether or not
    ''' any error codes were found. If an exception is thrown, the Catch shows the message and the
    ''' function ends without a Return, so it gives back the default, False.
    ''' </summary>
    Private Function Data_Check() As Boolean
        Dim ret As Boolean = False
        ' The check object needs the same key values as the page: year/month, year, gdiv and the
        ' two numbered codes. They are copied onto it before any check call so the check works on
        ' this page's record.
        Dim db As New ClsCheck

        db.Open()
        db.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        db.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        db.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        db.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        db.gdiv = gdiv

        ' Holds the input box that will get focus at the end. Only the "△" lookups in the first
        ' group below assign it, and only while it is still Nothing, so the first match in that
        ' group's order wins.
        Dim chkObj As TextBox = Nothing

        Try

            ' ﾁｪｯｸ前にクリア
            J0001MK.Text = "" : J0011MK.Text = "" : J0013MK.Text = "" : J0021MK.Text = "" : J0022MK.Text = "" : J0023MK.Text = "" : J0025MK.Text = "" : J0026MK.Text = "" : J0027MK.Text = "" : J0028MK.Text = "" : J0029MK.Text = "" : J0031MK.Text = "" : J0033MK.Text = "" : J0041MK.Text = "" : J0042MK.Text = "" : J0043MK.Text = "" : J0045MK.Text = "" : J0046MK.Text = "" : J0047MK.Text = "" : J0048MK.Text = "" : J0049MK.Text = "" : J0051MK.Text = "" : J0053MK.Text = "" : J0071MK.Text = "" : J0073MK.Text = "" : J0081MK.Text = "" : J0082MK.Text = "" : J0083MK.Text = "" : J0085MK.Text = "" : J0086MK.Text = "" : J0088MK.Text = "" : J0089MK.Text = "" : J0091MK.Text = "" : J0093MK.Text = "" : J0101MK.Text = "" : J0102MK.Text = "" : J0103MK.Text = "" : J0105MK.Text = "" : J0106MK.Text = "" : J0108MK.Text = "" : J0109MK.Text = "" : J0111MK.Text = "" : J0113MK.Text = "" : J0131MK.Text = "" : J0133MK.Text = "" : J0141MK.Text = "" : J0143MK.Text = "" : J0161MK.Text = "" : J0163MK.Text = "" : J0171MK.Text = "" : J0173MK.Text = "" : J0191MK.Text = "" : J0192MK.Text = ""

            chkObj = Nothing

            ' The markers were blanked on the line above, so codes left over from an earlier check
            ' never leave a stale flag. The delete calls then run before J070311CHK and HJERR作, so
            ' the HJERR lookups below see only what this run produced.
            db.HJERR削()
            db.HJERRW削()

            ' Runs the check for the screen section picked by gskbn1. This must come before the
            ' Exist lookups, which read its results.
            db.J070311CHK(0, gskbn1)

            db.HJERR作(58)


            ' Default prefix. A gskbn1 value not listed in the Select Case, or an empty one, keeps
            ' "EJ73A", the same prefix as "7311".
            Dim errCode As String = "EJ73A"

            ' Maps the section code to a five-character prefix. Each lookup then appends a
            ' two-digit number, for example gskbn1 "7313" gives "EJ73G", and the first test below
            ' looks for "EJ73G25".
            Select Case gskbn1
                Case "7311" : errCode = "EJ73A"
                Case "7312" : errCode = "EJ73B"
                Case "7313" : errCode = "EJ73G"
                Case "7314" : errCode = "EJ73I"
                Case "7315" : errCode = "EJ73K"
                Case "7316" : errCode = "EJ73M"
                Case "7317" : errCode = "EJ73O"
                Case "7318" : errCode = "EJ73Q"
                Case "7319" : errCode = "EJ73S"
                Case "731A" : errCode = "EJ73U"
            End Select

            ' Each test passes the full code, the table name HJERR, the column name ERRCD and a 正誤
            ' = '△' filter to Exist. When it returns True the marker reads "CHK" and, if no box is
            ' held yet, the matching input box is kept for focus. Reordering these ten lines
            ' changes which box gets focus.
            If db.Exist(1, errCode & "25", "HJERR", "ERRCD", "正誤 = '△' ") Then J0011MK.Text = "CHK" : If chkObj Is Nothing Then chkObj = J0011
            If db.Exist(1, errCode & "27", "HJERR", "ERRCD", "正誤 = '△' ") Then J0031MK.Text = "CHK" : If chkObj Is Nothing Then chkObj = J0031
            If db.Exist(1, errCode & "29", "HJERR", "ERRCD", "正誤 = '△' ") Then J0051MK.Text = "CHK" : If chkObj Is Nothing Then chkObj = J0051
            If db.Exist(1, errCode & "44", "HJERR", "ERRCD", "正誤 = '△' ") Then J0071MK.Text = "CHK" : If chkObj Is Nothing Then chkObj = J0071
            If db.Exist(1, errCode & "46", "HJERR", "ERRCD", "正誤 = '△' ") Then J0091MK.Text = "CHK" : If chkObj Is Nothing Then chkObj = J0091
            If db.Exist(1, errCode & "48", "HJERR", "ERRCD", "正誤 = '△' ") Then J0111MK.Text = "CHK" : If chkObj Is Nothing Then chkObj = J0111
            If db.Exist(1, errCode & "55", "HJERR", "ERRCD", "正誤 = '△' ") Then J0131MK.Text = "CHK" : If chkObj Is Nothing Then chkObj = J0131
            If db.Exist(1, errCode & "56", "HJERR", "ERRCD", "正誤 = '△' ") Then J0141MK.Text = "CHK" : If chkObj Is Nothing Then chkObj = J0141
            If db.Exist(1, errCode & "57", "HJERR", "ERRCD", "正誤 = '△' ") Then J0161MK.Text = "CHK" : If chkObj Is Nothing Then chkObj = J0161
            If db.Exist(1, errCode & "58", "HJERR", "ERRCD", "正誤 = '△' ") Then J0171MK.Text = "CHK" : If chkObj Is Nothing Then chkObj = J0171

            ' The same '△' lookups, but they only set the marker and never affect focus. Codes 26
            ' and 28 flag J0021MK and J0041MK, which have no focus line of their own.
            If db.Exist(1, errCode & "20", "HJERR", "ERRCD", "正誤 = '△' ") Then J0013MK.Text = "CHK"
            If db.Exist(1, errCode & "21", "HJERR", "ERRCD", "正誤 = '△' ") Then J0023MK.Text = "CHK"
            If db.Exist(1, errCode & "22", "HJERR", "ERRCD", "正誤 = '△' ") Then J0033MK.Text = "CHK"
            If db.Exist(1, errCode & "23", "HJERR", "ERRCD", "正誤 = '△' ") Then J0043MK.Text = "CHK"
            If db.Exist(1, errCode & "24", "HJERR", "ERRCD", "正誤 = '△' ") Then J0053MK.Text = "CHK"
            If db.Exist(1, errCode & "26", "HJERR", "ERRCD", "正誤 = '△' ") Then J0021MK.Text = "CHK"
            If db.Exist(1, errCode & "28", "HJERR", "ERRCD", "正誤 = '△' ") Then J0041MK.Text = "CHK"
            If db.Exist(1, errCode & "51", "HJERR", "ERRCD", "正誤 = '△' ") Then J0133MK.Text = "CHK"
            If db.Exist(1, errCode & "52", "HJERR", "ERRCD", "正誤 = '△' ") Then J0143MK.Text = "CHK"
            If db.Exist(1, errCode & "53", "HJERR", "ERRCD", "正誤 = '△' ") Then J0163MK.Text = "CHK"
            If db.Exist(1, errCode & "54", "HJERR", "ERRCD", "正誤 = '△' ") Then J0173MK.Text = "CHK"

            ' Two more '△' flags. Their markers, J0081MK and J0101MK, can be overwritten with
            ' "ERR" by codes 30 and 37 further down.
            If db.Exist(1, errCode & "45", "HJERR", "ERRCD", "正誤 = '△' ") Then J0081MK.Text = "CHK"
            If db.Exist(1, errCode & "47", "HJERR", "ERRCD", "正誤 = '△' ") Then J0101MK.Text = "CHK"

            ' '×' lookups set "ERR" and run after every "CHK" line. So when a marker is hit by
            ' both, "ERR" is what stays: J0023MK is set by code 21 and then code 04, giving "ERR".
            ' The same holds for J0043MK, J0021MK, J0041MK, J0081MK and J0101MK.
            If db.Exist(1, errCode & "01", "HJERR", "ERRCD", "正誤 = '×' ") Then J0001MK.Text = "ERR"
            ' J0021MK can already read "CHK" from code 26. A hit on code 02 replaces it with
            ' "ERR".
            If db.Exist(1, errCode & "02", "HJERR", "ERRCD", "正誤 = '×' ") Then J0021MK.Text = "ERR"
            If db.Exist(1, errCode & "03", "HJERR", "ERRCD", "正誤 = '×' ") Then J0022MK.Text = "ERR"
            If db.Exist(1, errCode & "04", "HJERR", "ERRCD", "正誤 = '×' ") Then J0023MK.Text = "ERR"
            If db.Exist(1, errCode & "06", "HJERR", "ERRCD", "正誤 = '×' ") Then J0025MK.Text = "ERR"
            If db.Exist(1, errCode & "07", "HJERR", "ERRCD", "正誤 = '×' ") Then J0026MK.Text = "ERR"
            If db.Exist(1, errCode & "08", "HJERR", "ERRCD", "正誤 = '×' ") Then J0027MK.Text = "ERR"
            If db.Exist(1, errCode & "09", "HJERR", "ERRCD", "正誤 = '×' ") Then J0028MK.Text = "ERR"
            If db.Exist(1, errCode & "10", "HJERR", "ERRCD", "正誤 = '×' ") Then J0029MK.Text = "ERR"
            If db.Exist(1, errCode & "11", "HJERR", "ERRCD", "正誤 = '×' ") Then J0041MK.Text = "ERR"
            If db.Exist(1, errCode & "12", "HJERR", "ERRCD", "正誤 = '×' ") Then J0042MK.Text = "ERR"
            If db.Exist(1, errCode & "13", "HJERR", "ERRCD", "正誤 = '×' ") Then J0043MK.Text = "ERR"
            If db.Exist(1, errCode & "15", "HJERR", "ERRCD", "正誤 = '×' ") Then J0045MK.Text = "ERR"
            If db.Exist(1, errCode & "16", "HJERR", "ERRCD", "正誤 = '×' ") Then J0046MK.Text = "ERR"
            If db.Exist(1, errCode & "17", "HJERR", "ERRCD", "正誤 = '×' ") Then J0047MK.Text = "ERR"
            If db.Exist(1, errCode & "18", "HJERR", "ERRCD", "正誤 = '×' ") Then J0048MK.Text = "ERR"
            If db.Exist(1, errCode & "19", "HJERR", "ERRCD", "正誤 = '×' ") Then J0049MK.Text = "ERR"
            If db.Exist(1, errCode & "30", "HJERR", "ERRCD", "正誤 = '×' ") Then J0081MK.Text = "ERR"
            If db.Exist(1, errCode & "31", "HJERR", "ERRCD", "正誤 = '×' ") Then J0082MK.Text = "ERR"
            If db.Exist(1, errCode & "32", "HJERR", "ERRCD", "正誤 = '×' ") Then J0083MK.Text = "ERR"
            If db.Exist(1, errCode & "33", "HJERR", "ERRCD", "正誤 = '×' ") Then J0085MK.Text = "ERR"
            If db.Exist(1, errCode & "34", "HJERR", "ERRCD", "正誤 = '×' ") Then J0086MK.Text = "ERR"
            If db.Exist(1, errCode & "35", "HJERR", "ERRCD", "正誤 = '×' ") Then J0088MK.Text = "ERR"
            If db.Exist(1, errCode & "36", "HJERR", "ERRCD", "正誤 = '×' ") Then J0089MK.Text = "ERR"
            If db.Exist(1, errCode & "37", "HJERR", "ERRCD", "正誤 = '×' ") Then J0101MK.Text = "ERR"
            If db.Exist(1, errCode & "38", "HJERR", "ERRCD", "正誤 = '×' ") Then J0102MK.Text = "ERR"
            If db.Exist(1, errCode & "39", "HJERR", "ERRCD", "正誤 = '×' ") Then J0103MK.Text = "ERR"
            If db.Exist(1, errCode & "40", "HJERR", "ERRCD", "正誤 = '×' ") Then J0105MK.Text = "ERR"
            If db.Exist(1, errCode & "41", "HJERR", "ERRCD", "正誤 = '×' ") Then J0106MK.Text = "ERR"
            If db.Exist(1, errCode & "42", "HJERR", "ERRCD", "正誤 = '×' ") Then J0108MK.Text = "ERR"
            If db.Exist(1, errCode & "43", "HJERR", "ERRCD", "正誤 = '×' ") Then J0109MK.Text = "ERR"
            If db.Exist(1, errCode & "49", "HJERR", "ERRCD", "正誤 = '×' ") Then J0191MK.Text = "ERR"
            If db.Exist(1, errCode & "50", "HJERR", "ERRCD", "正誤 = '×' ") Then J0192MK.Text = "ERR"

            ' Focus moves only when a '△' match in the first group was found. '×' results never
            ' move the cursor.
            If Not chkObj Is Nothing Then chkObj.Focus()

            '検算エラーリストを印刷
            pm.gikbn1 = 2  '検算エラーリストを出力
            ' pm, with gikbn1 set to 2 just above, is placed in Session before the window opens.
            ' That way it is available to the print page requested in the same session.
            Session("Param") = pm
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            ' Reached after the print window call, with or without any flagged markers.
            Return True
        Catch ex As Exception
            ' The error is shown under the name "Data_Check" instead of being thrown further, and
            ' the function then returns False.
            JMsgBox("Data_Check", ex.Message)
        Finally
            ' Runs on both the normal and the error path, so the connection opened before the Try
            ' is released either way.
            db.Close()
        End Try
    End Function

    ''' <summary>
    ''' Builds the text of one SELECT statement from the page's key fields. It does not run the
    ''' query or open a connection.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim ret As String = ""

        'パラメータで指定した範囲のデータを取得する為のSQL文を発行する。
        'データを取得する為の基となるSQL文を編集する。(1)
        ret = "select "
        ' Every column is aliased with a "tb1_" prefix, so the names in the result differ from the
        ' table's own column names. Code that reads the result must use the aliased names, for
        ' example tb1_J0011.
        ret += " tb1.NENDO as tb1_NENDO"
        ret += ",tb1.TCD as tb1_TCD"
        ret += ",tb1.HCD as tb1_HCD"
        ret += ",tb1.KBN as tb1_KBN"
        ret += ",tb1.J0011 as tb1_J0011"
        ret += ",tb1.J0012 as tb1_J0012"
        ret += ",tb1.J0015 as tb1_J0015"
        ret += ",tb1.J0016 as tb1_J0016"
        ret += ",tb1.J0017 as tb1_J0017"
        ret += ",tb1.J0031 as tb1_J0031"
        ret += ",tb1.J0032 as tb1_J0032"
        ret += ",tb1.J0035 as tb1_J0035"
        ret += ",tb1.J0036 as tb1_J0036"
        ret += ",tb1.J0037 as tb1_J0037"
        ret += ",tb1.J0051 as tb1_J0051"
        ret += ",tb1.J0052 as tb1_J0052"
        ret += ",tb1.J0055 as tb1_J0055"
        ret += ",tb1.J0056 as tb1_J0056"
        ret += ",tb1.J0057 as tb1_J0057"
        ret += ",tb1.J0071 as tb1_J0071"
        ret += ",tb1.J0072 as tb1_J0072"
        ret += ",tb1.J0075 as tb1_J0075"
        ret += ",tb1.J0076 as tb1_J0076"
        ret += ",tb1.J0091 as tb1_J0091"
        ret += ",tb1.J0092 as tb1_J0092"
        ret += ",tb1.J0095 as tb1_J0095"
        ret += ",tb1.J0096 as tb1_J0096"
        ret += ",tb1.J0111 as tb1_J0111"
        ret += ",tb1.J0112 as tb1_J0112"
        ret += ",tb1.J0115 as tb1_J0115"
        ret += ",tb1.J0116 as tb1_J0116"
        ret += ",tb1.J0131 as tb1_J0131"
        ret += ",tb1.J0132 as tb1_J0132"
        ret += ",tb1.J0135 as tb1_J0135"
        ret += ",tb1.J0136 as tb1_J0136"
        ret += ",tb1.J0137 as tb1_J0137"
        ret += ",tb1.J0141 as tb1_J0141"
        ret += ",tb1.J0142 as tb1_J0142"
        ret += ",tb1.J0145 as tb1_J0145"
        ret += ",tb1.J0146 as tb1_J0146"
        ret += ",tb1.J0147 as tb1_J0147"
        ret += ",tb1.J0161 as tb1_J0161"
        ret += ",tb1.J0162 as tb1_J0162"
        ret += ",tb1.J0165 as tb1_J0165"
        ret += ",tb1.J0166 as tb1_J0166"
        ret += ",tb1.J0167 as tb1_J0167"
        ret += ",tb1.J0171 as tb1_J0171"
        ret += ",tb1.J0172 as tb1_J0172"
        ret += ",tb1.J0175 as tb1_J0175"
        ret += ",tb1.J0176 as tb1_J0176"
        ret += ",tb1.J0177 as tb1_J0177"
        ret += ",tb1.J0001 as tb1_J0001"
        ret += ",tb1.J0013 as tb1_J0013"
        ret += ",tb1.J0018 as tb1_J0018"
        ret += ",tb1.J0019 as tb1_J0019"
        ret += ",tb1.J0021 as tb1_J0021"
        ret += ",tb1.J0022 as tb1_J0022"
        ret += ",tb1.J0023 as tb1_J0023"
        ret += ",tb1.J0025 as tb1_J0025"
        ret += ",tb1.J0026 as tb1_J0026"
        ret += ",tb1.J0027 as tb1_J0027"
        ret += ",tb1.J0028 as tb1_J0028"
        ret += ",tb1.J0029 as tb1_J0029"
        ret += ",tb1.J0033 as tb1_J0033"
        ret += ",tb1.J0038 as tb1_J0038"
        ret += ",tb1.J0039 as tb1_J0039"
        ret += ",tb1.J0041 as tb1_J0041"
        ret += ",tb1.J0042 as tb1_J0042"
        ret += ",tb1.J0043 as tb1_J0043"
        ret += ",tb1.J0045 as tb1_J0045"
        ret += ",tb1.J0046 as tb1_J0046"
        ret += ",tb1.J0047 as tb1_J0047"
        ret += ",tb1.J0048 as tb1_J0048"
        ret += ",tb1.J0049 as tb1_J0049"
        ret += ",tb1.J0053 as tb1_J0053"
        ret += ",tb1.J0058 as tb1_J0058"
        ret += ",tb1.J0059 as tb1_J0059"
        ret += ",tb1.J0061 as tb1_J0061"
        ret += ",tb1.J0062 as tb1_J0062"
        ret += ",tb1.J0063 as tb1_J0063"
        ret += ",tb1.J0073 as tb1_J0073"
        ret += ",tb1.J0078 as tb1_J0078"
        ret += ",tb1.J0079 as tb1_J0079"
        ret += ",tb1.J0081 as tb1_J0081"
        ret += ",tb1.J0082 as tb1_J0082"
        ret += ",tb1.J0083 as tb1_J0083"
        ret += ",tb1.J0085 as tb1_J0085"
        ret += ",tb1.J0086 as tb1_J0086"
        ret += ",tb1.J0088 as tb1_J0088"
        ret += ",tb1.J0089 as tb1_J0089"
        ret += ",tb1.J0093 as tb1_J0093"
        ret += ",tb1.J0098 as tb1_J0098"
        ret += ",tb1.J0099 as tb1_J0099"
        ret += ",tb1.J0101 as tb1_J0101"
        ret += ",tb1.J0102 as tb1_J0102"
        ret += ",tb1.J0103 as tb1_J0103"
        ret += ",tb1.J0105 as tb1_J0105"
        ret += ",tb1.J0106 as tb1_J0106"
        ret += ",tb1.J0108 as tb1_J0108"
        ret += ",tb1.J0109 as tb1_J0109"
        ret += ",tb1.J0113 as tb1_J0113"
        ret += ",tb1.J0118 as tb1_J0118"
        ret += ",tb1.J0119 as tb1_J0119"
        ret += ",tb1.J0121 as tb1_J0121"
        ret += ",tb1.J0122 as tb1_J0122"
        ret += ",tb1.J0123 as tb1_J0123"
        ret += ",tb1.J0133 as tb1_J0133"
        ret += ",tb1.J0138 as tb1_J0138"
        ret += ",tb1.J0139 as tb1_J0139"
        ret += ",tb1.J0143 as tb1_J0143"
        ret += ",tb1.J0148 as tb1_J0148"
        ret += ",tb1.J0149 as tb1_J0149"
        ret += ",tb1.J0151 as tb1_J0151"
        ret += ",tb1.J0152 as tb1_J0152"
        ret += ",tb1.J0163 as tb1_J0163"
        ret += ",tb1.J0168 as tb1_J0168"
        ret += ",tb1.J0169 as tb1_J0169"
        ret += ",tb1.J0173 as tb1_J0173"
        ret += ",tb1.J0178 as tb1_J0178"
        ret += ",tb1.J0179 as tb1_J0179"
        ret += ",tb1.J0181 as tb1_J0181"
        ret += ",tb1.J0182 as tb1_J0182"
        ret += ",tb1.J0191 as tb1_J0191"
        ret += ",tb1.J0192 as tb1_J0192"
        ret += ",tb1.J0193 as tb1_J0193"
        ret += ",tb1.UPDCHK as tb1_UPDCHK"

        ' In the WHERE clause that follows, NENDO and KBN are quoted, with any single quote
        ' doubled, so a KBN of O'X becomes 'O''X'. TCD and HCD are put in unquoted through
        ' ToString and compared as numbers. HCD must also fall between 300 and 887 inclusive, so
        ' an insurer number such as 250 returns no rows even when a matching row exists.
        ret += " from JISY08K7 as tb1"

        'プログラム区分と業務チェックに対するSQL文を編集する。(WHERE)
        ret += "  where tb1.NENDO =  '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' " _
             & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
             & " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
             & "and  tb1.HCD between 300 and 887 " _
             & " and  tb1.KBN = '" & Replace(gskbn1, "'", "''") & "'"
        ' The statement is closed with a semicolon as the last step before it is returned.
        ret += ";"

        ' On every call the string returned has the same column list; only the values in the WHERE
        ' clause change.
        Return ret
    End Function
#End Region

End Class
