' Runs a batch check for the page, flags failing items with ERR, opens the error print, and builds
' a SELECT for one JISY1011 row. Both methods read the same page-level values (gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and in Data_Check also gﾈﾝｹﾞﾂ and gdiv), so these must be set
' before either is called. Data_Check hands those values to a ClsCheck instance and runs its check
' calls. It then queries HJERR once per error code to decide which of forty MK labels to mark.
' Finally it stores pm in Session and opens JPRINT.aspx.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient

Partial Public Class J090122画
    Inherits System.Web.UI.Page

    '帳票パラメータ渡し用


    Private Function Data_Check() As Boolean
        ' The result starts as False, so any exception caught below returns False; only the path
        ' that reaches the end of the Try returns True.
        Data_Check = False

        Dim [myclass] As New ClsCheck
        ' Open runs before the Try, so an exception from it escapes without the JMsgBox handling.
        ' Once it succeeds, the Finally block closes the checker on every way out of the Try. The
        ' five page values are copied onto the instance before any check method runs.
        [myclass].Open()

        'データセット
        [myclass].gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        [myclass].gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        [myclass].gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        [myclass].gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        [myclass].gdiv = gdiv

        Try

            ' All forty labels are cleared first because the Exist tests below only ever set "ERR"
            ' and never reset a label. Without this, a mark left from an earlier postback would
            ' still show after the data has been corrected.
            J0211MK.Text = ""
            J0221MK.Text = ""
            J0241MK.Text = ""
            J0251MK.Text = ""
            J0311MK.Text = ""
            J0321MK.Text = ""
            J0341MK.Text = ""
            J0351MK.Text = ""
            J0511MK.Text = ""
            J0521MK.Text = ""
            J0212MK.Text = ""
            J0222MK.Text = ""
            J0242MK.Text = ""
            J0252MK.Text = ""
            J0312MK.Text = ""
            J0322MK.Text = ""
            J0342MK.Text = ""
            J0352MK.Text = ""
            J0512MK.Text = ""
            J0522MK.Text = ""
            J0213MK.Text = ""
            J0223MK.Text = ""
            J0243MK.Text = ""
            J0253MK.Text = ""
            J0313MK.Text = ""
            J0323MK.Text = ""
            J0343MK.Text = ""
            J0353MK.Text = ""
            J0513MK.Text = ""
            J0523MK.Text = ""
            J0214MK.Text = ""
            J0224MK.Text = ""
            J0244MK.Text = ""
            J0254MK.Text = ""
            J0314MK.Text = ""
            J0324MK.Text = ""
            J0344MK.Text = ""
            J0354MK.Text = ""
            J0514MK.Text = ""
            J0524MK.Text = ""

            ' These four calls run in this fixed order before any Exist query. The Exist tests
            ' below read the HJERR table, so their results depend on what these calls leave there.
            [myclass].HJERR削()
            [myclass].HJERRW削()
            Call [myclass].J090122CHK(0)
            Call [myclass].HJERR作(60) 'NO433 ERR1

            ' Each of the forty tests pairs one error code with one label and looks in HJERR,
            ' column ERRCD, for rows where 正誤 equals the character from ChrW(&HD7). Codes run in
            ' blocks of ten over the suffixes 021, 022, 024, 025, 031, 032, 034, 035, 051 and 052.
            ' The block number supplies the last digit of the label name. For example, EJ91D13 is
            ' the third code of the second block, so it marks J0242MK.
            If [myclass].Exist(1, "EJ91D01", "HJERR", "ERRCD", "正誤 = '" & ChrW(&HD7) & "' ") Then J0211MK.Text = "ERR" 'NO393 
            If [myclass].Exist(1, "EJ91D02", "HJERR", "ERRCD", "正誤 = '" & ChrW(&HD7) & "' ") Then J0221MK.Text = "ERR" 'NO393 
            If [myclass].Exist(1, "EJ91D03", "HJERR", "ERRCD", "正誤 = '" & ChrW(&HD7) & "' ") Then J0241MK.Text = "ERR" 'NO393 
            If [myclass].Exist(1, "EJ91D04", "HJERR", "ERRCD", "正誤 = '" & ChrW(&HD7) & "' ") Then J0251MK.Text = "ERR" 'NO393 
            If [myclass].Exist(1, "EJ91D05", "HJERR", "ERRCD", "正誤 = '" & ChrW(&HD7) & "' ") Then J0311MK.Text = "ERR" 'NO393 
            If [myclass].Exist(1, "EJ91D06", "HJERR", "ERRCD", "正誤 = '" & ChrW(&HD7) & "' ") Then J0321MK.Text = "ERR" 'NO393 
            If [myclass].Exist(1, "EJ91D07", "HJERR", "ERRCD", "正誤 = '" & ChrW(&HD7) & "' ") Then J0341MK.Text = "ERR" 'NO393 
            If [myclass].Exist(1, "EJ91D08", "HJERR", "ERRCD", "正誤 = '" & ChrW(&HD7) & "' ") Then J0351MK.Text = "ERR" 'NO393 
            If [myclass].Exist(1, "EJ91D09", "HJERR", "ERRCD", "正誤 = '" & ChrW(&HD7) & "' ") Then J0511MK.Text = "ERR" 'NO393 
            If [myclass].Exist(1, "EJ91D10", "HJERR", "ERRCD", "正誤 = '" & ChrW(&HD7) & "' ") Then J0521MK.Text = "ERR" 'NO393 
            If [myclass].Exist(1, "EJ91D11", "HJERR", "ERRCD", "正誤 = '" & ChrW(&HD7) & "' ") Then J0212MK.Text = "ERR" 'NO393 
            If [myclass].Exist(1, "EJ91D12", "HJERR", "ERRCD", "正誤 = '" & ChrW(&HD7) & "' ") Then J0222MK.Text = "ERR" 'NO393 
            If [myclass].Exist(1, "EJ91D13", "HJERR", "ERRCD", "正誤 = '" & ChrW(&HD7) & "' ") Then J0242MK.Text = "ERR" 'NO393 
            If [myclass].Exist(1, "EJ91D14", "HJERR", "ERRCD", "正誤 = '" & ChrW(&HD7) & "' ") Then J0252MK.Text = "ERR" 'NO393 
            If [myclass].Exist(1, "EJ91D15", "HJERR", "ERRCD", "正誤 = '" & ChrW(&HD7) & "' ") Then J0312MK.Text = "ERR" 'NO393 
            If [myclass].Exist(1, "EJ91D16", "HJERR", "ERRCD", "正誤 = '" & ChrW(&HD7) & "' ") Then J0322MK.Text = "ERR" 'NO393 
            If [myclass].Exist(1, "EJ91D17", "HJERR", "ERRCD", "正誤 = '" & ChrW(&HD7) & "' ") Then J0342MK.Text = "ERR" 'NO393 
            If [myclass].Exist(1, "EJ91D18", "HJERR", "ERRCD", "正誤 = '" & ChrW(&HD7) & "' ") Then J0352MK.Text = "ERR" 'NO393 
            If [myclass].Exist(1, "EJ91D19", "HJERR", "ERRCD", "正誤 = '" & ChrW(&HD7) & "' ") Then J0512MK.Text = "ERR" 'NO393 
            If [myclass].Exist(1, "EJ91D20", "HJERR", "ERRCD", "正誤 = '" & ChrW(&HD7) & "' ") Then J0522MK.Text = "ERR" 'NO393 
            If [myclass].Exist(1, "EJ91D21", "HJERR", "ERRCD", "正誤 = '" & ChrW(&HD7) & "' ") Then J0213MK.Text = "ERR" 'NO393 
            If [myclass].Exist(1, "EJ91D22", "HJERR", "ERRCD", "正誤 = '" & ChrW(&HD7) & "' ") Then J0223MK.Text = "ERR" 'NO393 
            If [myclass].Exist(1, "EJ91D23", "HJERR", "ERRCD", "正誤 = '" & ChrW(&HD7) & "' ") Then J0243MK.Text = "ERR" 'NO393 
            If [myclass].Exist(1, "EJ91D24", "HJERR", "ERRCD", "正誤 = '" & ChrW(&HD7) & "' ") Then J0253MK.Text = "ERR" 'NO393 
            If [myclass].Exist(1, "EJ91D25", "HJERR", "ERRCD", "正誤 = '" & ChrW(&HD7) & "' ") Then J0313MK.Text = "ERR" 'NO393 
            If [myclass].Exist(1, "EJ91D26", "HJERR", "ERRCD", "正誤 = '" & ChrW(&HD7) & "' ") Then J0323MK.Text = "ERR" 'NO393 
            If [myclass].Exist(1, "EJ91D27", "HJERR", "ERRCD", "正誤 = '" & ChrW(&HD7) & "' ") Then J0343MK.Text = "ERR" 'NO393 
            If [myclass].Exist(1, "EJ91D28", "HJERR", "ERRCD", "正誤 = '" & ChrW(&HD7) & "' ") Then J0353MK.Text = "ERR" 'NO393 
            If [myclass].Exist(1, "EJ91D29", "HJERR", "ERRCD", "正誤 = '" & ChrW(&HD7) & "' ") Then J0513MK.Text = "ERR" 'NO393 
            If [myclass].Exist(1, "EJ91D30", "HJERR", "ERRCD", "正誤 = '" & ChrW(&HD7) & "' ") Then J0523MK.Text = "ERR" 'NO393 
            If [myclass].Exist(1, "EJ91D31", "HJERR", "ERRCD", "正誤 = '" & ChrW(&HD7) & "' ") Then J0214MK.Text = "ERR" 'NO393 
            If [myclass].Exist(1, "EJ91D32", "HJERR", "ERRCD", "正誤 = '" & ChrW(&HD7) & "' ") Then J0224MK.Text = "ERR" 'NO393 
            If [myclass].Exist(1, "EJ91D33", "HJERR", "ERRCD", "正誤 = '" & ChrW(&HD7) & "' ") Then J0244MK.Text = "ERR" 'NO393 
            If [myclass].Exist(1, "EJ91D34", "HJERR", "ERRCD", "正誤 = '" & ChrW(&HD7) & "' ") Then J0254MK.Text = "ERR" 'NO393 
            If [myclass].Exist(1, "EJ91D35", "HJERR", "ERRCD", "正誤 = '" & ChrW(&HD7) & "' ") Then J0314MK.Text = "ERR" 'NO393 
            If [myclass].Exist(1, "EJ91D36", "HJERR", "ERRCD", "正誤 = '" & ChrW(&HD7) & "' ") Then J0324MK.Text = "ERR" 'NO393 
            If [myclass].Exist(1, "EJ91D37", "HJERR", "ERRCD", "正誤 = '" & ChrW(&HD7) & "' ") Then J0344MK.Text = "ERR" 'NO393 
            If [myclass].Exist(1, "EJ91D38", "HJERR", "ERRCD", "正誤 = '" & ChrW(&HD7) & "' ") Then J0354MK.Text = "ERR" 'NO393 
            If [myclass].Exist(1, "EJ91D39", "HJERR", "ERRCD", "正誤 = '" & ChrW(&HD7) & "' ") Then J0514MK.Text = "ERR" 'NO393 
            If [myclass].Exist(1, "EJ91D40", "HJERR", "ERRCD", "正誤 = '" & ChrW(&HD7) & "' ") Then J0524MK.Text = "ERR" 'NO393 

            '帳票出力
            pm.gikbn1 = 2 '明細
            ' pm.gikbn1 is set and pm is written to Session("Param") before Window_Open. This
            ' order means the session already holds the value when the JPRINT.aspx?P=ERR1 request
            ' arrives.
            Session("Param") = pm
            Call Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            ' Exit Function leaves through the Finally block, so the checker is still closed on
            ' success.
            Data_Check = True
            Exit Function

        Catch ex As Exception

            ' On failure the message goes to JMsgBox with the method name. The print window is
            ' opened only if every earlier step succeeded. The function returns the False set at
            ' the start.
            Call JMsgBox("Data_Check", ex.Message)
        Finally
            [myclass].Close()
        End Try
    End Function


#Region "SQL文(SELECT)生成 "

    ''' <summary>
    ''' SQL文(SELECT)生成
    ''' </summary>
    Private Function Sql_Select_Set() As String
        ' The query is built by repeated concatenation onto the function's own return value. No
        ' parameters or command object are involved, so the caller receives plain SQL text.
        Sql_Select_Set = ""

        Sql_Select_Set = "select "

        ' Sixty J columns are selected, four (suffixes 1 to 4) for each of fifteen prefixes from
        ' J021 to J055, plus NENDO, TCD, HCD and UPDCHK. Each column is aliased with a tb1_
        ' prefix, so readers of the result must use those aliases rather than the bare column
        ' names.
        Sql_Select_Set = Sql_Select_Set &
                     " tb1.NENDO as tb1_NENDO" &
                     ",tb1.TCD as tb1_TCD" &
                     ",tb1.HCD as tb1_HCD" &
                     ",tb1.J0211 as tb1_J0211" &
                     ",tb1.J0212 as tb1_J0212" &
                     ",tb1.J0213 as tb1_J0213" &
                     ",tb1.J0214 as tb1_J0214" &
                     ",tb1.J0221 as tb1_J0221" &
                     ",tb1.J0222 as tb1_J0222" &
                     ",tb1.J0223 as tb1_J0223" &
                     ",tb1.J0224 as tb1_J0224" &
                     ",tb1.J0231 as tb1_J0231" &
                     ",tb1.J0232 as tb1_J0232" &
                     ",tb1.J0233 as tb1_J0233" &
                     ",tb1.J0234 as tb1_J0234" &
                     ",tb1.J0241 as tb1_J0241" &
                     ",tb1.J0242 as tb1_J0242" &
                     ",tb1.J0243 as tb1_J0243" &
                     ",tb1.J0244 as tb1_J0244" &
                     ",tb1.J0251 as tb1_J0251" &
                     ",tb1.J0252 as tb1_J0252" &
                     ",tb1.J0253 as tb1_J0253" &
                     ",tb1.J0254 as tb1_J0254" &
                     ",tb1.J0311 as tb1_J0311" &
                     ",tb1.J0312 as tb1_J0312" &
                     ",tb1.J0313 as tb1_J0313" &
                     ",tb1.J0314 as tb1_J0314" &
                     ",tb1.J0321 as tb1_J0321" &
                     ",tb1.J0322 as tb1_J0322" &
                     ",tb1.J0323 as tb1_J0323" &
                     ",tb1.J0324 as tb1_J0324" &
                     ",tb1.J0331 as tb1_J0331" &
                     ",tb1.J0332 as tb1_J0332" &
                     ",tb1.J0333 as tb1_J0333" &
                     ",tb1.J0334 as tb1_J0334" &
                     ",tb1.J0341 as tb1_J0341" &
                     ",tb1.J0342 as tb1_J0342" &
                     ",tb1.J0343 as tb1_J0343" &
                     ",tb1.J0344 as tb1_J0344" &
                     ",tb1.J0351 as tb1_J0351" &
                     ",tb1.J0352 as tb1_J0352" &
                     ",tb1.J0353 as tb1_J0353" &
                     ",tb1.J0354 as tb1_J0354" &
                     ",tb1.J0511 as tb1_J0511" &
                     ",tb1.J0512 as tb1_J0512" &
                     ",tb1.J0513 as tb1_J0513" &
                     ",tb1.J0514 as tb1_J0514" &
                     ",tb1.J0521 as tb1_J0521" &
                     ",tb1.J0522 as tb1_J0522" &
                     ",tb1.J0523 as tb1_J0523" &
                     ",tb1.J0524 as tb1_J0524" &
                     ",tb1.J0531 as tb1_J0531" &
                     ",tb1.J0532 as tb1_J0532" &
                     ",tb1.J0533 as tb1_J0533" &
                     ",tb1.J0534 as tb1_J0534" &
                     ",tb1.J0541 as tb1_J0541" &
                     ",tb1.J0542 as tb1_J0542" &
                     ",tb1.J0543 as tb1_J0543" &
                     ",tb1.J0544 as tb1_J0544" &
                     ",tb1.J0551 as tb1_J0551" &
                     ",tb1.J0552 as tb1_J0552" &
                     ",tb1.J0553 as tb1_J0553" &
                     ",tb1.J0554 as tb1_J0554" &
                     ",tb1.UPDCHK as tb1_UPDCHK"

        ' JISY1011 is the only table, aliased tb1. No join is made, so at most the rows matching
        ' the filters below come back.
        Sql_Select_Set = Sql_Select_Set &
                     " from JISY1011 as tb1"

        ' NENDO is compared as a quoted string, while TCD and HCD are inserted unquoted as numbers
        ' via ToString. For example, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 13 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 301 give "tb1.TCD = 13
        ' and tb1.HCD = 301". The extra HCD range check returns no rows when gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ falls
        ' outside 300 to 887. DIV is always fixed at 03 here, independent of gdiv.
        Sql_Select_Set = Sql_Select_Set &
                     "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " &
                     " and  tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " &
                     " and  tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" &
                     " and  tb1.HCD between 300 and 887 " &
                     " and  tb1.DIV = 03"

        ' A trailing semicolon ends the statement, so the caller should run it as-is rather than
        ' append further clauses.
        Sql_Select_Set = Sql_Select_Set & ";"

    End Function

#End Region


End Class
