Option Strict Off
Option Explicit On

Imports System.Web.UI

Partial Public Class J090112画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' チェック押下時データチェック
    ''' </summary>
    ''' <returns></returns>
    Private Function Data_Check() As Boolean
        Dim ret As Boolean = False

        Dim dbClass As New ClsCheck
        dbClass.Open()

        dbClass.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        dbClass.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        dbClass.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        dbClass.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        dbClass.gdiv = gdiv
        Try
            '画面上のエラー表示クリア
            J0111MK.Text = ""
            J0121MK.Text = ""
            J0141MK.Text = ""
            J0151MK.Text = ""
            J0211MK.Text = ""
            J0221MK.Text = ""
            J0241MK.Text = ""
            J0251MK.Text = ""
            J0311MK.Text = ""
            J0321MK.Text = ""
            J0341MK.Text = ""
            J0351MK.Text = ""
            J0411MK.Text = ""
            J0421MK.Text = ""
            J0441MK.Text = ""
            J0451MK.Text = ""
            J0511MK.Text = ""
            J0521MK.Text = ""
            J0112MK.Text = ""
            J0122MK.Text = ""
            J0142MK.Text = ""
            J0152MK.Text = ""
            J0212MK.Text = ""
            J0222MK.Text = ""
            J0242MK.Text = ""
            J0252MK.Text = ""
            J0312MK.Text = ""
            J0322MK.Text = ""
            J0342MK.Text = ""
            J0352MK.Text = ""
            J0412MK.Text = ""
            J0422MK.Text = ""
            J0442MK.Text = ""
            J0452MK.Text = ""
            J0512MK.Text = ""
            J0522MK.Text = ""
            J0113MK.Text = ""
            J0123MK.Text = ""
            J0143MK.Text = ""
            J0153MK.Text = ""
            J0213MK.Text = ""
            J0223MK.Text = ""
            J0243MK.Text = ""
            J0253MK.Text = ""
            J0313MK.Text = ""
            J0323MK.Text = ""
            J0343MK.Text = ""
            J0353MK.Text = ""
            J0413MK.Text = ""
            J0423MK.Text = ""
            J0443MK.Text = ""
            J0453MK.Text = ""
            J0513MK.Text = ""
            J0523MK.Text = ""
            J0114MK.Text = ""
            J0124MK.Text = ""
            J0144MK.Text = ""
            J0154MK.Text = ""
            J0214MK.Text = ""
            J0224MK.Text = ""
            J0244MK.Text = ""
            J0254MK.Text = ""
            J0314MK.Text = ""
            J0324MK.Text = ""
            J0344MK.Text = ""
            J0354MK.Text = ""
            J0414MK.Text = ""
            J0424MK.Text = ""
            J0444MK.Text = ""
            J0454MK.Text = ""
            J0514MK.Text = ""
            J0524MK.Text = ""
            'ワーク削除
            dbClass.HJERR削()
            dbClass.HJERRW削()
            dbClass.J090112CHK(0)
            'ワーク作成
            dbClass.HJERR作(80)


            If dbClass.Exist(1, "EJ91C01", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0111MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C02", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0121MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C03", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0141MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C04", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0151MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C05", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0211MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C06", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0221MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C07", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0241MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C08", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0251MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C09", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0311MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C10", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0321MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C11", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0341MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C12", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0351MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C13", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0411MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C14", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0421MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C15", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0441MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C16", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0451MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C17", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0511MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C18", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0521MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C19", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0112MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C20", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0122MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C21", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0142MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C22", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0152MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C23", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0212MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C24", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0222MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C25", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0242MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C26", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0252MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C27", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0312MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C28", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0322MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C29", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0342MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C30", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0352MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C31", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0412MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C32", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0422MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C33", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0442MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C34", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0452MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C35", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0512MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C36", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0522MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C37", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0113MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C38", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0123MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C39", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0143MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C40", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0153MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C41", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0213MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C42", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0223MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C43", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0243MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C44", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0253MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C45", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0313MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C46", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0323MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C47", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0343MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C48", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0353MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C49", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0413MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C50", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0423MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C51", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0443MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C52", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0453MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C53", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0513MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C54", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0523MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C55", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0114MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C56", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0124MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C57", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0144MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C58", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0154MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C59", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0214MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C60", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0224MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C61", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0244MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C62", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0254MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C63", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0314MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C64", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0324MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C65", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0344MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C66", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0354MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C67", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0414MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C68", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0424MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C69", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0444MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C70", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0454MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C71", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0514MK.Text = "ERR"
            End If
            If dbClass.Exist(1, "EJ91C72", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0524MK.Text = "ERR"
            End If
            'エラー印刷
            pm.gikbn1 = 2
            Session("Param") = pm
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            ret = True
        Catch ex As Exception
            JMsgBox("Data_Check", ex.Message)
        Finally
            dbClass.Close()

        End Try

        Return ret
    End Function
    ''' <summary>
    ''' SQL作成 Select文
    ''' </summary>
    ''' <returns></returns>
    Private Function Sql_Select_Set() As String
        Dim Sql_Select As String = ""

        Sql_Select = "select "
        Sql_Select &= " tb1.NENDO as tb1_NENDO"
        Sql_Select &= ",tb1.TCD as tb1_TCD"
        Sql_Select &= ",tb1.HCD as tb1_HCD"
        Sql_Select &= ",tb1.J0111 as tb1_J0111"
        Sql_Select &= ",tb1.J0112 as tb1_J0112"
        Sql_Select &= ",tb1.J0113 as tb1_J0113"
        Sql_Select &= ",tb1.J0114 as tb1_J0114"
        Sql_Select &= ",tb1.J0121 as tb1_J0121"
        Sql_Select &= ",tb1.J0122 as tb1_J0122"
        Sql_Select &= ",tb1.J0123 as tb1_J0123"
        Sql_Select &= ",tb1.J0124 as tb1_J0124"
        Sql_Select &= ",tb1.J0131 as tb1_J0131"
        Sql_Select &= ",tb1.J0132 as tb1_J0132"
        Sql_Select &= ",tb1.J0133 as tb1_J0133"
        Sql_Select &= ",tb1.J0134 as tb1_J0134"
        Sql_Select &= ",tb1.J0141 as tb1_J0141"
        Sql_Select &= ",tb1.J0142 as tb1_J0142"
        Sql_Select &= ",tb1.J0143 as tb1_J0143"
        Sql_Select &= ",tb1.J0144 as tb1_J0144"
        Sql_Select &= ",tb1.J0151 as tb1_J0151"
        Sql_Select &= ",tb1.J0152 as tb1_J0152"
        Sql_Select &= ",tb1.J0153 as tb1_J0153"
        Sql_Select &= ",tb1.J0154 as tb1_J0154"
        Sql_Select &= ",tb1.J0211 as tb1_J0211"
        Sql_Select &= ",tb1.J0212 as tb1_J0212"
        Sql_Select &= ",tb1.J0213 as tb1_J0213"
        Sql_Select &= ",tb1.J0214 as tb1_J0214"
        Sql_Select &= ",tb1.J0221 as tb1_J0221"
        Sql_Select &= ",tb1.J0222 as tb1_J0222"
        Sql_Select &= ",tb1.J0223 as tb1_J0223"
        Sql_Select &= ",tb1.J0224 as tb1_J0224"
        Sql_Select &= ",tb1.J0231 as tb1_J0231"
        Sql_Select &= ",tb1.J0232 as tb1_J0232"
        Sql_Select &= ",tb1.J0233 as tb1_J0233"
        Sql_Select &= ",tb1.J0234 as tb1_J0234"
        Sql_Select &= ",tb1.J0241 as tb1_J0241"
        Sql_Select &= ",tb1.J0242 as tb1_J0242"
        Sql_Select &= ",tb1.J0243 as tb1_J0243"
        Sql_Select &= ",tb1.J0244 as tb1_J0244"
        Sql_Select &= ",tb1.J0251 as tb1_J0251"
        Sql_Select &= ",tb1.J0252 as tb1_J0252"
        Sql_Select &= ",tb1.J0253 as tb1_J0253"
        Sql_Select &= ",tb1.J0254 as tb1_J0254"
        Sql_Select &= ",tb1.J0311 as tb1_J0311"
        Sql_Select &= ",tb1.J0312 as tb1_J0312"
        Sql_Select &= ",tb1.J0313 as tb1_J0313"
        Sql_Select &= ",tb1.J0314 as tb1_J0314"
        Sql_Select &= ",tb1.J0321 as tb1_J0321"
        Sql_Select &= ",tb1.J0322 as tb1_J0322"
        Sql_Select &= ",tb1.J0323 as tb1_J0323"
        Sql_Select &= ",tb1.J0324 as tb1_J0324"
        Sql_Select &= ",tb1.J0331 as tb1_J0331"
        Sql_Select &= ",tb1.J0332 as tb1_J0332"
        Sql_Select &= ",tb1.J0333 as tb1_J0333"
        Sql_Select &= ",tb1.J0334 as tb1_J0334"
        Sql_Select &= ",tb1.J0341 as tb1_J0341"
        Sql_Select &= ",tb1.J0342 as tb1_J0342"
        Sql_Select &= ",tb1.J0343 as tb1_J0343"
        Sql_Select &= ",tb1.J0344 as tb1_J0344"
        Sql_Select &= ",tb1.J0351 as tb1_J0351"
        Sql_Select &= ",tb1.J0352 as tb1_J0352"
        Sql_Select &= ",tb1.J0353 as tb1_J0353"
        Sql_Select &= ",tb1.J0354 as tb1_J0354"
        Sql_Select &= ",tb1.J0411 as tb1_J0411"
        Sql_Select &= ",tb1.J0412 as tb1_J0412"
        Sql_Select &= ",tb1.J0413 as tb1_J0413"
        Sql_Select &= ",tb1.J0414 as tb1_J0414"
        Sql_Select &= ",tb1.J0421 as tb1_J0421"
        Sql_Select &= ",tb1.J0422 as tb1_J0422"
        Sql_Select &= ",tb1.J0423 as tb1_J0423"
        Sql_Select &= ",tb1.J0424 as tb1_J0424"
        Sql_Select &= ",tb1.J0431 as tb1_J0431"
        Sql_Select &= ",tb1.J0432 as tb1_J0432"
        Sql_Select &= ",tb1.J0433 as tb1_J0433"
        Sql_Select &= ",tb1.J0434 as tb1_J0434"
        Sql_Select &= ",tb1.J0441 as tb1_J0441"
        Sql_Select &= ",tb1.J0442 as tb1_J0442"
        Sql_Select &= ",tb1.J0443 as tb1_J0443"
        Sql_Select &= ",tb1.J0444 as tb1_J0444"
        Sql_Select &= ",tb1.J0451 as tb1_J0451"
        Sql_Select &= ",tb1.J0452 as tb1_J0452"
        Sql_Select &= ",tb1.J0453 as tb1_J0453"
        Sql_Select &= ",tb1.J0454 as tb1_J0454"
        Sql_Select &= ",tb1.J0511 as tb1_J0511"
        Sql_Select &= ",tb1.J0512 as tb1_J0512"
        Sql_Select &= ",tb1.J0513 as tb1_J0513"
        Sql_Select &= ",tb1.J0514 as tb1_J0514"
        Sql_Select &= ",tb1.J0521 as tb1_J0521"
        Sql_Select &= ",tb1.J0522 as tb1_J0522"
        Sql_Select &= ",tb1.J0523 as tb1_J0523"
        Sql_Select &= ",tb1.J0524 as tb1_J0524"
        Sql_Select &= ",tb1.J0531 as tb1_J0531"
        Sql_Select &= ",tb1.J0532 as tb1_J0532"
        Sql_Select &= ",tb1.J0533 as tb1_J0533"
        Sql_Select &= ",tb1.J0534 as tb1_J0534"
        Sql_Select &= ",tb1.J0541 as tb1_J0541"
        Sql_Select &= ",tb1.J0542 as tb1_J0542"
        Sql_Select &= ",tb1.J0543 as tb1_J0543"
        Sql_Select &= ",tb1.J0544 as tb1_J0544"
        Sql_Select &= ",tb1.J0551 as tb1_J0551"
        Sql_Select &= ",tb1.J0552 as tb1_J0552"
        Sql_Select &= ",tb1.J0553 as tb1_J0553"
        Sql_Select &= ",tb1.J0554 as tb1_J0554"
        Sql_Select &= ",tb1.UPDCHK as tb1_UPDCHK"

        Sql_Select &= " from JISY1011 as tb1"
        Sql_Select &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                    & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                    & " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" _
                    & " and  tb1.HCD between 300 and 887 " _
                    & " and  tb1.DIV = 02"
        Sql_Select &= ";"

        Return Sql_Select
    End Function

End Class
