' Checks the data chosen on the J090111画 page, marks the items that fail, and builds the SQL text
' that reads the matching JISY1011 row. Data_Check copies the page values gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, gﾈﾝﾄﾞ and gdiv onto a ClsCheck instance and runs its HJERR削, HJERRW削,
' J090111CHK, J090111CHK2 and HJERR作 calls in a fixed order. It then calls Exist once per item and
' sets the matching label to ERR when Exist returns True. After that it stores pm in session under
' "Param" and calls Window_Open for JPRINT.aspx with P=ERR1. Sql_Select_Set is not called by
' Data_Check, but it reads gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ as well, so both methods depend
' on those page fields being set first.
Imports TALBETRA.ClsCheck
Imports TALBETRA.J090111CHK
Imports TALBETRA.ClsJISY1011
Imports TALBETRA.ClsJISY1011W
Imports System.Data.SqlClient
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports TALBETRA.ClsPARAM
Imports TALBETRA.ClsShimei
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class J090111画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns True only when every step inside the Try finishes without an exception. If an
    ''' exception occurs, it is shown through JMsgBox and the result stays False. ws.Open is called
    ''' before the Try, so only exceptions raised after it are caught and followed by ws.Close. Each
    ''' run first blanks all 108 marker labels, so a label shows ERR only for the current run and
    ''' never for an earlier postback.
    ''' </summary>
    Private Function Data_Check() As Boolean
        ' This is the default result. It is replaced by True only at the last step of the Try, so
        ' any exception caught below leaves the function returning False.
        Data_Check = False

        Dim ws As New ClsCheck
        ws.Open()
        ' These five values are set on ws before any of its check calls run. Sql_Select_Set
        ' filters on gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ only; it ignores gﾈﾝｹﾞﾂ and gdiv and
        ' uses a fixed DIV of 00 instead.
        ws.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ws.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ws.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        ws.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        ws.gdiv = gdiv

        Try
            ' Blanks all 108 marker labels before any check runs. The order matches the Exist
            ' calls below: suffix 1 for the eighteen groups J011, J012, J014, J015, J021 through
            ' J052, then suffix 2, and so on up to suffix 6. A label added here needs a matching
            ' Exist line below, or it can never show ERR.
            J0111MK.Text = "" : J0121MK.Text = "" : J0141MK.Text = "" : J0151MK.Text = "" : J0211MK.Text = ""
            J0221MK.Text = "" : J0241MK.Text = "" : J0251MK.Text = "" : J0311MK.Text = "" : J0321MK.Text = ""
            J0341MK.Text = "" : J0351MK.Text = "" : J0411MK.Text = "" : J0421MK.Text = "" : J0441MK.Text = ""
            J0451MK.Text = "" : J0511MK.Text = "" : J0521MK.Text = "" : J0112MK.Text = "" : J0122MK.Text = ""
            J0142MK.Text = "" : J0152MK.Text = "" : J0212MK.Text = "" : J0222MK.Text = "" : J0242MK.Text = ""
            J0252MK.Text = "" : J0312MK.Text = "" : J0322MK.Text = "" : J0342MK.Text = "" : J0352MK.Text = ""
            J0412MK.Text = "" : J0422MK.Text = "" : J0442MK.Text = "" : J0452MK.Text = "" : J0512MK.Text = ""
            J0522MK.Text = "" : J0113MK.Text = "" : J0123MK.Text = "" : J0143MK.Text = "" : J0153MK.Text = ""
            J0213MK.Text = "" : J0223MK.Text = "" : J0243MK.Text = "" : J0253MK.Text = "" : J0313MK.Text = ""
            J0323MK.Text = "" : J0343MK.Text = "" : J0353MK.Text = "" : J0413MK.Text = "" : J0423MK.Text = ""
            J0443MK.Text = "" : J0453MK.Text = "" : J0513MK.Text = "" : J0523MK.Text = "" : J0114MK.Text = ""
            J0124MK.Text = "" : J0144MK.Text = "" : J0154MK.Text = "" : J0214MK.Text = "" : J0224MK.Text = ""
            J0244MK.Text = "" : J0254MK.Text = "" : J0314MK.Text = "" : J0324MK.Text = "" : J0344MK.Text = ""
            J0354MK.Text = "" : J0414MK.Text = "" : J0424MK.Text = "" : J0444MK.Text = "" : J0454MK.Text = ""
            J0514MK.Text = "" : J0524MK.Text = "" : J0115MK.Text = "" : J0125MK.Text = "" : J0145MK.Text = ""
            J0155MK.Text = "" : J0215MK.Text = "" : J0225MK.Text = "" : J0245MK.Text = "" : J0255MK.Text = ""
            J0315MK.Text = "" : J0325MK.Text = "" : J0345MK.Text = "" : J0355MK.Text = "" : J0415MK.Text = ""
            J0425MK.Text = "" : J0445MK.Text = "" : J0455MK.Text = "" : J0515MK.Text = "" : J0525MK.Text = ""
            J0116MK.Text = "" : J0126MK.Text = "" : J0146MK.Text = "" : J0156MK.Text = "" : J0216MK.Text = ""
            J0226MK.Text = "" : J0246MK.Text = "" : J0256MK.Text = "" : J0316MK.Text = "" : J0326MK.Text = ""
            J0346MK.Text = "" : J0356MK.Text = "" : J0416MK.Text = "" : J0426MK.Text = "" : J0446MK.Text = ""
            J0456MK.Text = "" : J0516MK.Text = "" : J0526MK.Text = ""

            'ヘッダーエラー削除
            ws.HJERR削()
            ws.HJERRW削()

            ' Both check calls take 0. They run after HJERR削 and HJERRW削 and before HJERR作(80),
            ' and every Exist test comes after all of these. Keeping this order means each label
            ' reflects what these calls leave in place during this run.
            ws.J090111CHK(0)
            ws.J090111CHK2(0)

            'HJERR展開
            ws.HJERR作(80)

#Region "20200220 項目削除対応 HJERR対応"
            ' Each Exist call passes the same 1, "HJERR", "ERRCD" and condition 正誤 = '×' and
            ' changes only the code. A True result sets one label to ERR; a False result leaves
            ' the blank from the clearing step. The codes are EJ91A01 to EJ91A99 and then EJ91AA0
            ' to EJ91AA8, 108 in all, one per label. For code number n, the suffix digit is
            ' (n-1)\18+1 and the group is position (n-1) Mod 18 in the label order. For example,
            ' EJ91A19 gives n=19, suffix 2 and group J011, so it sets J0112MK.
            If ws.Exist(1, "EJ91A01", "HJERR", "ERRCD", "正誤 = '×' ") Then J0111MK.Text = "ERR" 'J0111
            If ws.Exist(1, "EJ91A02", "HJERR", "ERRCD", "正誤 = '×' ") Then J0121MK.Text = "ERR" 'J0121
            If ws.Exist(1, "EJ91A03", "HJERR", "ERRCD", "正誤 = '×' ") Then J0141MK.Text = "ERR" 'J0141
            If ws.Exist(1, "EJ91A04", "HJERR", "ERRCD", "正誤 = '×' ") Then J0151MK.Text = "ERR" 'J0151
            If ws.Exist(1, "EJ91A05", "HJERR", "ERRCD", "正誤 = '×' ") Then J0211MK.Text = "ERR" 'J0211
            If ws.Exist(1, "EJ91A06", "HJERR", "ERRCD", "正誤 = '×' ") Then J0221MK.Text = "ERR" 'J0221
            If ws.Exist(1, "EJ91A07", "HJERR", "ERRCD", "正誤 = '×' ") Then J0241MK.Text = "ERR" 'J0241
            If ws.Exist(1, "EJ91A08", "HJERR", "ERRCD", "正誤 = '×' ") Then J0251MK.Text = "ERR" 'J0251
            If ws.Exist(1, "EJ91A09", "HJERR", "ERRCD", "正誤 = '×' ") Then J0311MK.Text = "ERR" 'J0311
            If ws.Exist(1, "EJ91A10", "HJERR", "ERRCD", "正誤 = '×' ") Then J0321MK.Text = "ERR" 'J0321
            If ws.Exist(1, "EJ91A11", "HJERR", "ERRCD", "正誤 = '×' ") Then J0341MK.Text = "ERR" 'J0341
            If ws.Exist(1, "EJ91A12", "HJERR", "ERRCD", "正誤 = '×' ") Then J0351MK.Text = "ERR" 'J0351
            If ws.Exist(1, "EJ91A13", "HJERR", "ERRCD", "正誤 = '×' ") Then J0411MK.Text = "ERR" 'J0411
            If ws.Exist(1, "EJ91A14", "HJERR", "ERRCD", "正誤 = '×' ") Then J0421MK.Text = "ERR" 'J0421
            If ws.Exist(1, "EJ91A15", "HJERR", "ERRCD", "正誤 = '×' ") Then J0441MK.Text = "ERR" 'J0441
            If ws.Exist(1, "EJ91A16", "HJERR", "ERRCD", "正誤 = '×' ") Then J0451MK.Text = "ERR" 'J0451
            If ws.Exist(1, "EJ91A17", "HJERR", "ERRCD", "正誤 = '×' ") Then J0511MK.Text = "ERR" 'J0511
            If ws.Exist(1, "EJ91A18", "HJERR", "ERRCD", "正誤 = '×' ") Then J0521MK.Text = "ERR" 'J0521
            ' EJ91A19 starts the suffix-2 run, so the mapping begins again at group J011, now with
            ' the last digit 2.
            If ws.Exist(1, "EJ91A19", "HJERR", "ERRCD", "正誤 = '×' ") Then J0112MK.Text = "ERR" 'J0112
            If ws.Exist(1, "EJ91A20", "HJERR", "ERRCD", "正誤 = '×' ") Then J0122MK.Text = "ERR" 'J0122
            If ws.Exist(1, "EJ91A21", "HJERR", "ERRCD", "正誤 = '×' ") Then J0142MK.Text = "ERR" 'J0142
            If ws.Exist(1, "EJ91A22", "HJERR", "ERRCD", "正誤 = '×' ") Then J0152MK.Text = "ERR" 'J0152
            If ws.Exist(1, "EJ91A23", "HJERR", "ERRCD", "正誤 = '×' ") Then J0212MK.Text = "ERR" 'J0212
            If ws.Exist(1, "EJ91A24", "HJERR", "ERRCD", "正誤 = '×' ") Then J0222MK.Text = "ERR" 'J0222
            If ws.Exist(1, "EJ91A25", "HJERR", "ERRCD", "正誤 = '×' ") Then J0242MK.Text = "ERR" 'J0242
            If ws.Exist(1, "EJ91A26", "HJERR", "ERRCD", "正誤 = '×' ") Then J0252MK.Text = "ERR" 'J0252
            If ws.Exist(1, "EJ91A27", "HJERR", "ERRCD", "正誤 = '×' ") Then J0312MK.Text = "ERR" 'J0312
            If ws.Exist(1, "EJ91A28", "HJERR", "ERRCD", "正誤 = '×' ") Then J0322MK.Text = "ERR" 'J0322
            If ws.Exist(1, "EJ91A29", "HJERR", "ERRCD", "正誤 = '×' ") Then J0342MK.Text = "ERR" 'J0342
            If ws.Exist(1, "EJ91A30", "HJERR", "ERRCD", "正誤 = '×' ") Then J0352MK.Text = "ERR" 'J0352
            If ws.Exist(1, "EJ91A31", "HJERR", "ERRCD", "正誤 = '×' ") Then J0412MK.Text = "ERR" 'J0412
            If ws.Exist(1, "EJ91A32", "HJERR", "ERRCD", "正誤 = '×' ") Then J0422MK.Text = "ERR" 'J0422
            If ws.Exist(1, "EJ91A33", "HJERR", "ERRCD", "正誤 = '×' ") Then J0442MK.Text = "ERR" 'J0442
            If ws.Exist(1, "EJ91A34", "HJERR", "ERRCD", "正誤 = '×' ") Then J0452MK.Text = "ERR" 'J0452
            If ws.Exist(1, "EJ91A35", "HJERR", "ERRCD", "正誤 = '×' ") Then J0512MK.Text = "ERR" 'J0512
            If ws.Exist(1, "EJ91A36", "HJERR", "ERRCD", "正誤 = '×' ") Then J0522MK.Text = "ERR" 'J0522
            ' EJ91A37 starts the suffix-3 run by the same rule: (37-1)\18+1 = 3 and group position
            ' 0, which gives J0113MK.
            If ws.Exist(1, "EJ91A37", "HJERR", "ERRCD", "正誤 = '×' ") Then J0113MK.Text = "ERR" 'J0113
            If ws.Exist(1, "EJ91A38", "HJERR", "ERRCD", "正誤 = '×' ") Then J0123MK.Text = "ERR" 'J0123
            If ws.Exist(1, "EJ91A39", "HJERR", "ERRCD", "正誤 = '×' ") Then J0143MK.Text = "ERR" 'J0143
            If ws.Exist(1, "EJ91A40", "HJERR", "ERRCD", "正誤 = '×' ") Then J0153MK.Text = "ERR" 'J0153
            If ws.Exist(1, "EJ91A41", "HJERR", "ERRCD", "正誤 = '×' ") Then J0213MK.Text = "ERR" 'J0213
            If ws.Exist(1, "EJ91A42", "HJERR", "ERRCD", "正誤 = '×' ") Then J0223MK.Text = "ERR" 'J0223
            If ws.Exist(1, "EJ91A43", "HJERR", "ERRCD", "正誤 = '×' ") Then J0243MK.Text = "ERR" 'J0243
            If ws.Exist(1, "EJ91A44", "HJERR", "ERRCD", "正誤 = '×' ") Then J0253MK.Text = "ERR" 'J0253
            If ws.Exist(1, "EJ91A45", "HJERR", "ERRCD", "正誤 = '×' ") Then J0313MK.Text = "ERR" 'J0313
            If ws.Exist(1, "EJ91A46", "HJERR", "ERRCD", "正誤 = '×' ") Then J0323MK.Text = "ERR" 'J0323
            If ws.Exist(1, "EJ91A47", "HJERR", "ERRCD", "正誤 = '×' ") Then J0343MK.Text = "ERR" 'J0343
            If ws.Exist(1, "EJ91A48", "HJERR", "ERRCD", "正誤 = '×' ") Then J0353MK.Text = "ERR" 'J0353
            If ws.Exist(1, "EJ91A49", "HJERR", "ERRCD", "正誤 = '×' ") Then J0413MK.Text = "ERR" 'J0413
            If ws.Exist(1, "EJ91A50", "HJERR", "ERRCD", "正誤 = '×' ") Then J0423MK.Text = "ERR" 'J0423
            If ws.Exist(1, "EJ91A51", "HJERR", "ERRCD", "正誤 = '×' ") Then J0443MK.Text = "ERR" 'J0443
            If ws.Exist(1, "EJ91A52", "HJERR", "ERRCD", "正誤 = '×' ") Then J0453MK.Text = "ERR" 'J0453
            If ws.Exist(1, "EJ91A53", "HJERR", "ERRCD", "正誤 = '×' ") Then J0513MK.Text = "ERR" 'J0513
            If ws.Exist(1, "EJ91A54", "HJERR", "ERRCD", "正誤 = '×' ") Then J0523MK.Text = "ERR" 'J0523
            If ws.Exist(1, "EJ91A55", "HJERR", "ERRCD", "正誤 = '×' ") Then J0114MK.Text = "ERR" 'J0114
            If ws.Exist(1, "EJ91A56", "HJERR", "ERRCD", "正誤 = '×' ") Then J0124MK.Text = "ERR" 'J0124
            If ws.Exist(1, "EJ91A57", "HJERR", "ERRCD", "正誤 = '×' ") Then J0144MK.Text = "ERR" 'J0144
            If ws.Exist(1, "EJ91A58", "HJERR", "ERRCD", "正誤 = '×' ") Then J0154MK.Text = "ERR" 'J0154
            If ws.Exist(1, "EJ91A59", "HJERR", "ERRCD", "正誤 = '×' ") Then J0214MK.Text = "ERR" 'J0214
            If ws.Exist(1, "EJ91A60", "HJERR", "ERRCD", "正誤 = '×' ") Then J0224MK.Text = "ERR" 'J0224
            If ws.Exist(1, "EJ91A61", "HJERR", "ERRCD", "正誤 = '×' ") Then J0244MK.Text = "ERR" 'J0244
            If ws.Exist(1, "EJ91A62", "HJERR", "ERRCD", "正誤 = '×' ") Then J0254MK.Text = "ERR" 'J0254
            If ws.Exist(1, "EJ91A63", "HJERR", "ERRCD", "正誤 = '×' ") Then J0314MK.Text = "ERR" 'J0314
            If ws.Exist(1, "EJ91A64", "HJERR", "ERRCD", "正誤 = '×' ") Then J0324MK.Text = "ERR" 'J0324
            If ws.Exist(1, "EJ91A65", "HJERR", "ERRCD", "正誤 = '×' ") Then J0344MK.Text = "ERR" 'J0344
            If ws.Exist(1, "EJ91A66", "HJERR", "ERRCD", "正誤 = '×' ") Then J0354MK.Text = "ERR" 'J0354
            If ws.Exist(1, "EJ91A67", "HJERR", "ERRCD", "正誤 = '×' ") Then J0414MK.Text = "ERR" 'J0414
            If ws.Exist(1, "EJ91A68", "HJERR", "ERRCD", "正誤 = '×' ") Then J0424MK.Text = "ERR" 'J0424
            If ws.Exist(1, "EJ91A69", "HJERR", "ERRCD", "正誤 = '×' ") Then J0444MK.Text = "ERR" 'J0444
            If ws.Exist(1, "EJ91A70", "HJERR", "ERRCD", "正誤 = '×' ") Then J0454MK.Text = "ERR" 'J0454
            If ws.Exist(1, "EJ91A71", "HJERR", "ERRCD", "正誤 = '×' ") Then J0514MK.Text = "ERR" 'J0514
            If ws.Exist(1, "EJ91A72", "HJERR", "ERRCD", "正誤 = '×' ") Then J0524MK.Text = "ERR" 'J0524
            If ws.Exist(1, "EJ91A73", "HJERR", "ERRCD", "正誤 = '×' ") Then J0115MK.Text = "ERR" 'J0115
            If ws.Exist(1, "EJ91A74", "HJERR", "ERRCD", "正誤 = '×' ") Then J0125MK.Text = "ERR" 'J0125
            If ws.Exist(1, "EJ91A75", "HJERR", "ERRCD", "正誤 = '×' ") Then J0145MK.Text = "ERR" 'J0145
            If ws.Exist(1, "EJ91A76", "HJERR", "ERRCD", "正誤 = '×' ") Then J0155MK.Text = "ERR" 'J0155
            If ws.Exist(1, "EJ91A77", "HJERR", "ERRCD", "正誤 = '×' ") Then J0215MK.Text = "ERR" 'J0215
            If ws.Exist(1, "EJ91A78", "HJERR", "ERRCD", "正誤 = '×' ") Then J0225MK.Text = "ERR" 'J0225
            If ws.Exist(1, "EJ91A79", "HJERR", "ERRCD", "正誤 = '×' ") Then J0245MK.Text = "ERR" 'J0245
            If ws.Exist(1, "EJ91A80", "HJERR", "ERRCD", "正誤 = '×' ") Then J0255MK.Text = "ERR" 'J0255
            If ws.Exist(1, "EJ91A81", "HJERR", "ERRCD", "正誤 = '×' ") Then J0315MK.Text = "ERR" 'J0315
            If ws.Exist(1, "EJ91A82", "HJERR", "ERRCD", "正誤 = '×' ") Then J0325MK.Text = "ERR" 'J0325
            If ws.Exist(1, "EJ91A83", "HJERR", "ERRCD", "正誤 = '×' ") Then J0345MK.Text = "ERR" 'J0345
            If ws.Exist(1, "EJ91A84", "HJERR", "ERRCD", "正誤 = '×' ") Then J0355MK.Text = "ERR" 'J0355
            If ws.Exist(1, "EJ91A85", "HJERR", "ERRCD", "正誤 = '×' ") Then J0415MK.Text = "ERR" 'J0415
            If ws.Exist(1, "EJ91A86", "HJERR", "ERRCD", "正誤 = '×' ") Then J0425MK.Text = "ERR" 'J0425
            If ws.Exist(1, "EJ91A87", "HJERR", "ERRCD", "正誤 = '×' ") Then J0445MK.Text = "ERR" 'J0445
            If ws.Exist(1, "EJ91A88", "HJERR", "ERRCD", "正誤 = '×' ") Then J0455MK.Text = "ERR" 'J0455
            If ws.Exist(1, "EJ91A89", "HJERR", "ERRCD", "正誤 = '×' ") Then J0515MK.Text = "ERR" 'J0515
            If ws.Exist(1, "EJ91A90", "HJERR", "ERRCD", "正誤 = '×' ") Then J0525MK.Text = "ERR" 'J0525
            ' EJ91A91 starts the suffix-6 run: (91-1)\18+1 = 6 and group position 0, which gives
            ' J0116MK.
            If ws.Exist(1, "EJ91A91", "HJERR", "ERRCD", "正誤 = '×' ") Then J0116MK.Text = "ERR" 'J0116
            If ws.Exist(1, "EJ91A92", "HJERR", "ERRCD", "正誤 = '×' ") Then J0126MK.Text = "ERR" 'J0126
            If ws.Exist(1, "EJ91A93", "HJERR", "ERRCD", "正誤 = '×' ") Then J0146MK.Text = "ERR" 'J0146
            If ws.Exist(1, "EJ91A94", "HJERR", "ERRCD", "正誤 = '×' ") Then J0156MK.Text = "ERR" 'J0156
            If ws.Exist(1, "EJ91A95", "HJERR", "ERRCD", "正誤 = '×' ") Then J0216MK.Text = "ERR" 'J0216
            If ws.Exist(1, "EJ91A96", "HJERR", "ERRCD", "正誤 = '×' ") Then J0226MK.Text = "ERR" 'J0226
            If ws.Exist(1, "EJ91A97", "HJERR", "ERRCD", "正誤 = '×' ") Then J0246MK.Text = "ERR" 'J0246
            If ws.Exist(1, "EJ91A98", "HJERR", "ERRCD", "正誤 = '×' ") Then J0256MK.Text = "ERR" 'J0256
            If ws.Exist(1, "EJ91A99", "HJERR", "ERRCD", "正誤 = '×' ") Then J0316MK.Text = "ERR" 'J0316
            ' EJ91AA0 follows EJ91A99 as code number 100: (100-1)\18+1 = 6, and 99 Mod 18 = 9
            ' selects the tenth group, J032, which gives J0326MK. The remaining AA codes continue
            ' the suffix-6 run up to J0526MK.
            If ws.Exist(1, "EJ91AA0", "HJERR", "ERRCD", "正誤 = '×' ") Then J0326MK.Text = "ERR" 'J0326
            If ws.Exist(1, "EJ91AA1", "HJERR", "ERRCD", "正誤 = '×' ") Then J0346MK.Text = "ERR" 'J0346
            If ws.Exist(1, "EJ91AA2", "HJERR", "ERRCD", "正誤 = '×' ") Then J0356MK.Text = "ERR" 'J0356
            If ws.Exist(1, "EJ91AA3", "HJERR", "ERRCD", "正誤 = '×' ") Then J0416MK.Text = "ERR" 'J0416
            If ws.Exist(1, "EJ91AA4", "HJERR", "ERRCD", "正誤 = '×' ") Then J0426MK.Text = "ERR" 'J0426
            If ws.Exist(1, "EJ91AA5", "HJERR", "ERRCD", "正誤 = '×' ") Then J0446MK.Text = "ERR" 'J0446
            If ws.Exist(1, "EJ91AA6", "HJERR", "ERRCD", "正誤 = '×' ") Then J0456MK.Text = "ERR" 'J0456
            If ws.Exist(1, "EJ91AA7", "HJERR", "ERRCD", "正誤 = '×' ") Then J0516MK.Text = "ERR" 'J0516
            If ws.Exist(1, "EJ91AA8", "HJERR", "ERRCD", "正誤 = '×' ") Then J0526MK.Text = "ERR" 'J0526
#End Region

            ' gikbn1 is set to 2 before pm is stored, so anything that reads Session("Param")
            ' after this point sees that value.
            pm.gikbn1 = 2

            ' pm is stored only after every Exist call has returned without an exception. An
            ' exception earlier in the Try skips this line and the Window_Open call.
            Session("Param") = pm
            ' JPRINT.aspx is requested with P=ERR1 only after the markers are set and pm is stored
            ' in session.
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            ' This line is reached only when nothing above threw, so a False result tells the
            ' caller that the markers and the print request may be incomplete.
            Data_Check = True

        Catch ex As Exception
            ' The exception is shown with the method name and is not rethrown, so the caller sees
            ' only the False result. Labels already set to ERR before the failure keep that text.
            JMsgBox("Data_Check", ex.Message)

        Finally
            ' Runs on both success and failure, so ws is closed on every path that entered the
            ' Try.
            ws.Close()
        End Try

    End Function


    ''' <summary>
    ''' Builds one select statement over JISY1011, aliased tb1, for the row chosen by gﾈﾝﾄﾞ,
    ''' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and returns it as text without running it. Every column is
    ''' renamed with a tb1_ prefix, so code that reads the result must use names such as tb1_J0111,
    ''' not J0111.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Sql_Select_Set = ""

        Sql_Select_Set = "select "

        ' The first column has no leading comma and every later fragment starts with one, so the
        ' list never ends in a stray comma. Add a new column as ",tb1.X as tb1_X" anywhere before
        ' the " from" fragment.
        Sql_Select_Set += " tb1.NENDO as tb1_NENDO"
        Sql_Select_Set += ",tb1.TCD as tb1_TCD"
        Sql_Select_Set += ",tb1.HCD as tb1_HCD"
        ' Columns are grouped by their first four characters, each followed by a last digit from 1
        ' to 6: J0111 to J0116, J0121 to J0126, and so on. That gives 150 columns from J0111 to
        ' J0556, in 25 groups of six.
        Sql_Select_Set += ",tb1.J0111 as tb1_J0111"
        Sql_Select_Set += ",tb1.J0112 as tb1_J0112"
        Sql_Select_Set += ",tb1.J0113 as tb1_J0113"
        Sql_Select_Set += ",tb1.J0114 as tb1_J0114"
        Sql_Select_Set += ",tb1.J0115 as tb1_J0115"
        Sql_Select_Set += ",tb1.J0116 as tb1_J0116"
        Sql_Select_Set += ",tb1.J0121 as tb1_J0121"
        Sql_Select_Set += ",tb1.J0122 as tb1_J0122"
        Sql_Select_Set += ",tb1.J0123 as tb1_J0123"
        Sql_Select_Set += ",tb1.J0124 as tb1_J0124"
        Sql_Select_Set += ",tb1.J0125 as tb1_J0125"
        Sql_Select_Set += ",tb1.J0126 as tb1_J0126"
        ' The J013x columns are selected here, along with J023x, J033x, J043x, J053x, J054x and
        ' J055x further down. Data_Check has no marker label or Exist code for these seven groups;
        ' its 108 labels cover only the other 18 groups.
        Sql_Select_Set += ",tb1.J0131 as tb1_J0131"
        Sql_Select_Set += ",tb1.J0132 as tb1_J0132"
        Sql_Select_Set += ",tb1.J0133 as tb1_J0133"
        Sql_Select_Set += ",tb1.J0134 as tb1_J0134"
        Sql_Select_Set += ",tb1.J0135 as tb1_J0135"
        Sql_Select_Set += ",tb1.J0136 as tb1_J0136"
        Sql_Select_Set += ",tb1.J0141 as tb1_J0141"
        Sql_Select_Set += ",tb1.J0142 as tb1_J0142"
        Sql_Select_Set += ",tb1.J0143 as tb1_J0143"
        Sql_Select_Set += ",tb1.J0144 as tb1_J0144"
        Sql_Select_Set += ",tb1.J0145 as tb1_J0145"
        Sql_Select_Set += ",tb1.J0146 as tb1_J0146"
        Sql_Select_Set += ",tb1.J0151 as tb1_J0151"
        Sql_Select_Set += ",tb1.J0152 as tb1_J0152"
        Sql_Select_Set += ",tb1.J0153 as tb1_J0153"
        Sql_Select_Set += ",tb1.J0154 as tb1_J0154"
        Sql_Select_Set += ",tb1.J0155 as tb1_J0155"
        Sql_Select_Set += ",tb1.J0156 as tb1_J0156"
        Sql_Select_Set += ",tb1.J0211 as tb1_J0211"
        Sql_Select_Set += ",tb1.J0212 as tb1_J0212"
        Sql_Select_Set += ",tb1.J0213 as tb1_J0213"
        Sql_Select_Set += ",tb1.J0214 as tb1_J0214"
        Sql_Select_Set += ",tb1.J0215 as tb1_J0215"
        Sql_Select_Set += ",tb1.J0216 as tb1_J0216"
        Sql_Select_Set += ",tb1.J0221 as tb1_J0221"
        Sql_Select_Set += ",tb1.J0222 as tb1_J0222"
        Sql_Select_Set += ",tb1.J0223 as tb1_J0223"
        Sql_Select_Set += ",tb1.J0224 as tb1_J0224"
        Sql_Select_Set += ",tb1.J0225 as tb1_J0225"
        Sql_Select_Set += ",tb1.J0226 as tb1_J0226"
        Sql_Select_Set += ",tb1.J0231 as tb1_J0231"
        Sql_Select_Set += ",tb1.J0232 as tb1_J0232"
        Sql_Select_Set += ",tb1.J0233 as tb1_J0233"
        Sql_Select_Set += ",tb1.J0234 as tb1_J0234"
        Sql_Select_Set += ",tb1.J0235 as tb1_J0235"
        Sql_Select_Set += ",tb1.J0236 as tb1_J0236"
        Sql_Select_Set += ",tb1.J0241 as tb1_J0241"
        Sql_Select_Set += ",tb1.J0242 as tb1_J0242"
        Sql_Select_Set += ",tb1.J0243 as tb1_J0243"
        Sql_Select_Set += ",tb1.J0244 as tb1_J0244"
        Sql_Select_Set += ",tb1.J0245 as tb1_J0245"
        Sql_Select_Set += ",tb1.J0246 as tb1_J0246"
        Sql_Select_Set += ",tb1.J0251 as tb1_J0251"
        Sql_Select_Set += ",tb1.J0252 as tb1_J0252"
        Sql_Select_Set += ",tb1.J0253 as tb1_J0253"
        Sql_Select_Set += ",tb1.J0254 as tb1_J0254"
        Sql_Select_Set += ",tb1.J0255 as tb1_J0255"
        Sql_Select_Set += ",tb1.J0256 as tb1_J0256"
        Sql_Select_Set += ",tb1.J0311 as tb1_J0311"
        Sql_Select_Set += ",tb1.J0312 as tb1_J0312"
        Sql_Select_Set += ",tb1.J0313 as tb1_J0313"
        Sql_Select_Set += ",tb1.J0314 as tb1_J0314"
        Sql_Select_Set += ",tb1.J0315 as tb1_J0315"
        Sql_Select_Set += ",tb1.J0316 as tb1_J0316"
        Sql_Select_Set += ",tb1.J0321 as tb1_J0321"
        Sql_Select_Set += ",tb1.J0322 as tb1_J0322"
        Sql_Select_Set += ",tb1.J0323 as tb1_J0323"
        Sql_Select_Set += ",tb1.J0324 as tb1_J0324"
        Sql_Select_Set += ",tb1.J0325 as tb1_J0325"
        Sql_Select_Set += ",tb1.J0326 as tb1_J0326"
        Sql_Select_Set += ",tb1.J0331 as tb1_J0331"
        Sql_Select_Set += ",tb1.J0332 as tb1_J0332"
        Sql_Select_Set += ",tb1.J0333 as tb1_J0333"
        Sql_Select_Set += ",tb1.J0334 as tb1_J0334"
        Sql_Select_Set += ",tb1.J0335 as tb1_J0335"
        Sql_Select_Set += ",tb1.J0336 as tb1_J0336"
        Sql_Select_Set += ",tb1.J0341 as tb1_J0341"
        Sql_Select_Set += ",tb1.J0342 as tb1_J0342"
        Sql_Select_Set += ",tb1.J0343 as tb1_J0343"
        Sql_Select_Set += ",tb1.J0344 as tb1_J0344"
        Sql_Select_Set += ",tb1.J0345 as tb1_J0345"
        Sql_Select_Set += ",tb1.J0346 as tb1_J0346"
        Sql_Select_Set += ",tb1.J0351 as tb1_J0351"
        Sql_Select_Set += ",tb1.J0352 as tb1_J0352"
        Sql_Select_Set += ",tb1.J0353 as tb1_J0353"
        Sql_Select_Set += ",tb1.J0354 as tb1_J0354"
        Sql_Select_Set += ",tb1.J0355 as tb1_J0355"
        Sql_Select_Set += ",tb1.J0356 as tb1_J0356"
        Sql_Select_Set += ",tb1.J0411 as tb1_J0411"
        Sql_Select_Set += ",tb1.J0412 as tb1_J0412"
        Sql_Select_Set += ",tb1.J0413 as tb1_J0413"
        Sql_Select_Set += ",tb1.J0414 as tb1_J0414"
        Sql_Select_Set += ",tb1.J0415 as tb1_J0415"
        Sql_Select_Set += ",tb1.J0416 as tb1_J0416"
        Sql_Select_Set += ",tb1.J0421 as tb1_J0421"
        Sql_Select_Set += ",tb1.J0422 as tb1_J0422"
        Sql_Select_Set += ",tb1.J0423 as tb1_J0423"
        Sql_Select_Set += ",tb1.J0424 as tb1_J0424"
        Sql_Select_Set += ",tb1.J0425 as tb1_J0425"
        Sql_Select_Set += ",tb1.J0426 as tb1_J0426"
        Sql_Select_Set += ",tb1.J0431 as tb1_J0431"
        Sql_Select_Set += ",tb1.J0432 as tb1_J0432"
        Sql_Select_Set += ",tb1.J0433 as tb1_J0433"
        Sql_Select_Set += ",tb1.J0434 as tb1_J0434"
        Sql_Select_Set += ",tb1.J0435 as tb1_J0435"
        Sql_Select_Set += ",tb1.J0436 as tb1_J0436"
        Sql_Select_Set += ",tb1.J0441 as tb1_J0441"
        Sql_Select_Set += ",tb1.J0442 as tb1_J0442"
        Sql_Select_Set += ",tb1.J0443 as tb1_J0443"
        Sql_Select_Set += ",tb1.J0444 as tb1_J0444"
        Sql_Select_Set += ",tb1.J0445 as tb1_J0445"
        Sql_Select_Set += ",tb1.J0446 as tb1_J0446"
        Sql_Select_Set += ",tb1.J0451 as tb1_J0451"
        Sql_Select_Set += ",tb1.J0452 as tb1_J0452"
        Sql_Select_Set += ",tb1.J0453 as tb1_J0453"
        Sql_Select_Set += ",tb1.J0454 as tb1_J0454"
        Sql_Select_Set += ",tb1.J0455 as tb1_J0455"
        Sql_Select_Set += ",tb1.J0456 as tb1_J0456"
        Sql_Select_Set += ",tb1.J0511 as tb1_J0511"
        Sql_Select_Set += ",tb1.J0512 as tb1_J0512"
        Sql_Select_Set += ",tb1.J0513 as tb1_J0513"
        Sql_Select_Set += ",tb1.J0514 as tb1_J0514"
        Sql_Select_Set += ",tb1.J0515 as tb1_J0515"
        Sql_Select_Set += ",tb1.J0516 as tb1_J0516"
        Sql_Select_Set += ",tb1.J0521 as tb1_J0521"
        Sql_Select_Set += ",tb1.J0522 as tb1_J0522"
        Sql_Select_Set += ",tb1.J0523 as tb1_J0523"
        Sql_Select_Set += ",tb1.J0524 as tb1_J0524"
        Sql_Select_Set += ",tb1.J0525 as tb1_J0525"
        Sql_Select_Set += ",tb1.J0526 as tb1_J0526"
        Sql_Select_Set += ",tb1.J0531 as tb1_J0531"
        Sql_Select_Set += ",tb1.J0532 as tb1_J0532"
        Sql_Select_Set += ",tb1.J0533 as tb1_J0533"
        Sql_Select_Set += ",tb1.J0534 as tb1_J0534"
        Sql_Select_Set += ",tb1.J0535 as tb1_J0535"
        Sql_Select_Set += ",tb1.J0536 as tb1_J0536"
        Sql_Select_Set += ",tb1.J0541 as tb1_J0541"
        Sql_Select_Set += ",tb1.J0542 as tb1_J0542"
        Sql_Select_Set += ",tb1.J0543 as tb1_J0543"
        Sql_Select_Set += ",tb1.J0544 as tb1_J0544"
        Sql_Select_Set += ",tb1.J0545 as tb1_J0545"
        Sql_Select_Set += ",tb1.J0546 as tb1_J0546"
        Sql_Select_Set += ",tb1.J0551 as tb1_J0551"
        Sql_Select_Set += ",tb1.J0552 as tb1_J0552"
        Sql_Select_Set += ",tb1.J0553 as tb1_J0553"
        Sql_Select_Set += ",tb1.J0554 as tb1_J0554"
        Sql_Select_Set += ",tb1.J0555 as tb1_J0555"
        Sql_Select_Set += ",tb1.J0556 as tb1_J0556"

        '共通
        Sql_Select_Set += ",tb1.UPDCHK as tb1_UPDCHK"

        ' The leading space keeps " from" separate from the last alias, tb1_UPDCHK.
        Sql_Select_Set += " from JISY1011 as tb1"

        ' gﾈﾝﾄﾞ goes inside single quotes, while gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ go in through
        ' ToString without quotes. The between test adds a fixed range on HCD. With 13 and 305,
        ' the text reads "tb1.TCD = 13 and tb1.HCD = 305 and tb1.HCD between 300 and 887", which
        ' can match. With 250, the two HCD tests contradict each other and no row comes back. DIV
        ' = 00 is a numeric literal equal to zero.
        Sql_Select_Set += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
             & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
             & " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
             & " and  tb1.HCD between 300 and 887 " _
             & " and  tb1.DIV = 00"

        ' The statement ends with a semicolon, so anything a caller appends to the returned string
        ' would follow it as a separate statement rather than extend this select.
        Sql_Select_Set = Sql_Select_Set & ";"

    End Function

End Class
