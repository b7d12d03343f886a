' Fills every count control on the page from the current row of an ODBC data reader, then saves
' update-check information in the session. The caller must have already moved the reader onto a
' row, because each field is read by column name from that single row. Each control follows the
' same pattern. A DBNull column shows as "0". Any other value goes through the pattern
' "{0:###,###,###,##0}", which adds comma grouping and keeps at least one digit, so 1234567
' becomes "1,234,567" and 0 becomes "0". IIf is an ordinary function, so both of its branches are
' evaluated, and String.Format also runs for null columns before its result is discarded. After
' the controls are filled, the update-check pair is built and stored in the session, and the
' function returns.
Imports System.Data.Odbc

Partial Public Class TALRORA13画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' 画面表示設定処理
    ''' </summary>
    ''' <param name="Rd">データリーダー</param>
    ''' <returns>取得結果(True=該当データあり/False=該当データなし)</returns>
    ''' <remarks></remarks>
    Private Function Gamen_Set(ByVal Rd As Odbc.OdbcDataReader) As Boolean

        '-----------------------------------------------------------------------
        '４－２．６月３０日時点既往歴_糖尿病性腎症診断機会
        '-----------------------------------------------------------------------
        '糖尿病性腎症確認時尿蛋白

        '尿蛋白（－）
        J1011.Text = IIf(Not IsDBNull(Rd("tb1_J1011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1011")), "0")
        '尿蛋白（±）
        J1012.Text = IIf(Not IsDBNull(Rd("tb1_J1012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1012")), "0")
        '尿蛋白（＋）
        J1013.Text = IIf(Not IsDBNull(Rd("tb1_J1013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1013")), "0")

        '糖尿病性腎症主治医確認時尿蛋白
        '尿蛋白（－）
        J1021.Text = IIf(Not IsDBNull(Rd("tb1_J1021")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1021")), "0")
        '尿蛋白（±）
        J1022.Text = IIf(Not IsDBNull(Rd("tb1_J1022")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1022")), "0")
        '尿蛋白（＋）
        J1023.Text = IIf(Not IsDBNull(Rd("tb1_J1023")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1023")), "0")

        '糖尿病性腎症確認時血清クレアチニン
        '血清クレアチニン_女性
        J1031.Text = IIf(Not IsDBNull(Rd("tb1_J1031")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1031")), "0")
        '血清クレアチニン_男性
        J1032.Text = IIf(Not IsDBNull(Rd("tb1_J1032")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1032")), "0")
        '血清クレアチニン_不明
        J1033.Text = IIf(Not IsDBNull(Rd("tb1_J1033")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1033")), "0")
        '糖尿病性腎症確認時ｅGFR
        '－30(ml/分/1.73m2)未満
        J1041.Text = IIf(Not IsDBNull(Rd("tb1_J1041")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1041")), "0")
        '30以上～45(ml/分/1.73m2)未満
        J1042.Text = IIf(Not IsDBNull(Rd("tb1_J1042")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1042")), "0")
        '45以上～60(ml/分/1.73m2)未満
        J1043.Text = IIf(Not IsDBNull(Rd("tb1_J1043")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1043")), "0")

        '一年後糖尿病性腎症の診断に関する検査
        '尿アルブミン/Cr比（随時尿）
        '－30※ミリグラム/グラムCr未満
        J1051.Text = IIf(Not IsDBNull(Rd("tb1_J1051")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1051")), "0")
        '30以上～300未満※ミリグラム/グラムCr未満
        J1052.Text = IIf(Not IsDBNull(Rd("tb1_J1052")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1052")), "0")
        '300以上～※ミリグラム/グラムCr未満
        J1053.Text = IIf(Not IsDBNull(Rd("tb1_J1053")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1053")), "0")
        'アルブミン定量（24時間蓄尿）
        '－30※mg/日未満
        J1061.Text = IIf(Not IsDBNull(Rd("tb1_J1061")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1061")), "0")
        '30以上～300未満※mg/日未満
        J1062.Text = IIf(Not IsDBNull(Rd("tb1_J1062")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1062")), "0")
        '300以上～※mg/日未満
        J1063.Text = IIf(Not IsDBNull(Rd("tb1_J1063")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1063")), "0")
        '「1,0～1,9※g/gCr」未満
        J1071.Text = IIf(Not IsDBNull(Rd("tb1_J1071")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1071")), "0")
        '「2,0～9,9※g/gCr」未満
        J1072.Text = IIf(Not IsDBNull(Rd("tb1_J1072")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1072")), "0")
        '「10,0～g/gCr」未満
        J1073.Text = IIf(Not IsDBNull(Rd("tb1_J1073")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1073")), "0")
        '「0,15～0,49※g/gCr」未満
        J1081.Text = IIf(Not IsDBNull(Rd("tb1_J1081")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1081")), "0")
        '「0,5～0,99※g/gCr」未満
        J1082.Text = IIf(Not IsDBNull(Rd("tb1_J1082")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1082")), "0")
        '「1,0～1,9※g/gCr」未満
        J1083.Text = IIf(Not IsDBNull(Rd("tb1_J1083")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1083")), "0")

        '４－３．１年後糖尿病性腎症診断機会
        '一年後糖尿病性腎症の診断に関する検査
        '尿アルブミン/Cr比（随時尿）
        '－30※ミリグラム/グラムCr未満
        J6011.Text = IIf(Not IsDBNull(Rd("tb1_J6011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J6011")), "0")
        '30以上～300未満※ミリグラム/グラムCr未満
        J6012.Text = IIf(Not IsDBNull(Rd("tb1_J6012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J6012")), "0")
        '300以上～※ミリグラム/グラムCr未満
        J6013.Text = IIf(Not IsDBNull(Rd("tb1_J6013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J6013")), "0")
        'アルブミン定量（24時間蓄尿）
        '－30※mg/日未満
        J6021.Text = IIf(Not IsDBNull(Rd("tb1_J6021")), String.Format("{0:###,###,###,##0}", Rd("tb1_J6021")), "0")
        '30以上～300未満※mg/日未満
        J6022.Text = IIf(Not IsDBNull(Rd("tb1_J6022")), String.Format("{0:###,###,###,##0}", Rd("tb1_J6022")), "0")
        '300以上～※mg/日未満
        J6023.Text = IIf(Not IsDBNull(Rd("tb1_J6023")), String.Format("{0:###,###,###,##0}", Rd("tb1_J6023")), "0")
        '「1,0～1,9※g/gCr」未満
        J6031.Text = IIf(Not IsDBNull(Rd("tb1_J6031")), String.Format("{0:###,###,###,##0}", Rd("tb1_J6031")), "0")
        '「2,0～9,9※g/gCr」未満
        J6032.Text = IIf(Not IsDBNull(Rd("tb1_J6032")), String.Format("{0:###,###,###,##0}", Rd("tb1_J6032")), "0")
        '「10,0～g/gCr」未満
        J6033.Text = IIf(Not IsDBNull(Rd("tb1_J6033")), String.Format("{0:###,###,###,##0}", Rd("tb1_J6033")), "0")
        '「0,15～0,49※g/gCr」未満
        J6041.Text = IIf(Not IsDBNull(Rd("tb1_J6041")), String.Format("{0:###,###,###,##0}", Rd("tb1_J6041")), "0")
        '「0,5～0,99※g/gCr」未満
        J6042.Text = IIf(Not IsDBNull(Rd("tb1_J6042")), String.Format("{0:###,###,###,##0}", Rd("tb1_J6042")), "0")
        '「1,0～1,9※g/gCr」未満
        J6043.Text = IIf(Not IsDBNull(Rd("tb1_J6043")), String.Format("{0:###,###,###,##0}", Rd("tb1_J6043")), "0")
        '１年後糖尿病性腎症確認時血清クレアチニン
        '血清クレアチニン_女性
        J6051.Text = IIf(Not IsDBNull(Rd("tb1_J6051")), String.Format("{0:###,###,###,##0}", Rd("tb1_J6051")), "0")
        '血清クレアチニン_男性
        J6052.Text = IIf(Not IsDBNull(Rd("tb1_J6052")), String.Format("{0:###,###,###,##0}", Rd("tb1_J6052")), "0")
        '血清クレアチニン_不明
        J6053.Text = IIf(Not IsDBNull(Rd("tb1_J6053")), String.Format("{0:###,###,###,##0}", Rd("tb1_J6053")), "0")
        '１年後糖尿病性腎症確認時ｅGFR
        '－30(ml/分/1.73m2)未満
        J6061.Text = IIf(Not IsDBNull(Rd("tb1_J6061")), String.Format("{0:###,###,###,##0}", Rd("tb1_J6061")), "0")
        '30以上～45(ml/分/1.73m2)未満
        J6062.Text = IIf(Not IsDBNull(Rd("tb1_J6062")), String.Format("{0:###,###,###,##0}", Rd("tb1_J6062")), "0")
        '45以上～60(ml/分/1.73m2)未満
        J6063.Text = IIf(Not IsDBNull(Rd("tb1_J6063")), String.Format("{0:###,###,###,##0}", Rd("tb1_J6063")), "0")

        '４－４．既往歴診断後１年後非診断機会
        '一年後糖尿病性腎症の診断に関する検査
        '尿アルブミン/Cr比（随時尿）
        '－30※ミリグラム/グラムCr未満
        J6071.Text = IIf(Not IsDBNull(Rd("tb1_J6071")), String.Format("{0:###,###,###,##0}", Rd("tb1_J6071")), "0")
        '30以上～300未満※ミリグラム/グラムCr未満
        J6072.Text = IIf(Not IsDBNull(Rd("tb1_J6072")), String.Format("{0:###,###,###,##0}", Rd("tb1_J6072")), "0")
        '300以上～※ミリグラム/グラムCr未満
        J6073.Text = IIf(Not IsDBNull(Rd("tb1_J6073")), String.Format("{0:###,###,###,##0}", Rd("tb1_J6073")), "0")
        'アルブミン定量（24時間蓄尿）
        '－30※mg/日未満
        J6081.Text = IIf(Not IsDBNull(Rd("tb1_J6081")), String.Format("{0:###,###,###,##0}", Rd("tb1_J6081")), "0")
        '30以上～300未満※mg/日未満
        J6082.Text = IIf(Not IsDBNull(Rd("tb1_J6082")), String.Format("{0:###,###,###,##0}", Rd("tb1_J6082")), "0")
        '300以上～※mg/日未満
        J6083.Text = IIf(Not IsDBNull(Rd("tb1_J6083")), String.Format("{0:###,###,###,##0}", Rd("tb1_J6083")), "0")

        '４－５．微量アルブミン尿検診機会（尿糖３＋以上）
        '随時尿蛋白
        '尿蛋白（－）
        J2011.Text = IIf(Not IsDBNull(Rd("tb1_J2011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2011")), "0")
        '尿蛋白（±）
        J2012.Text = IIf(Not IsDBNull(Rd("tb1_J2012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2012")), "0")
        '尿蛋白（＋）
        J2013.Text = IIf(Not IsDBNull(Rd("tb1_J2013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2013")), "0")
        '血清クレアチニン
        '血清クレアチニン_女性
        J2021.Text = IIf(Not IsDBNull(Rd("tb1_J2021")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2021")), "0")
        '血清クレアチニン_男性
        J2022.Text = IIf(Not IsDBNull(Rd("tb1_J2022")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2022")), "0")
        '血清クレアチニン_不明
        J2023.Text = IIf(Not IsDBNull(Rd("tb1_J2023")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2023")), "0")
        '糖尿性腎症確認時ｅGFR
        'ｅGFR－30未満
        J2031.Text = IIf(Not IsDBNull(Rd("tb1_J2031")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2031")), "0")
        'ｅGFR30以上～45未満
        J2032.Text = IIf(Not IsDBNull(Rd("tb1_J2032")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2032")), "0")
        'ｅGFR45以上～60未満
        J2033.Text = IIf(Not IsDBNull(Rd("tb1_J2033")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2033")), "0")

        '４－５－１．微量アルブミン尿の診断機会
        '尿アルブミン/Cr比（随時尿）
        '尿アルブミン/Cr比（随時尿）－30ミリグラム/グラムCr未満
        J2041.Text = IIf(Not IsDBNull(Rd("tb1_J2041")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2041")), "0")
        '尿アルブミン/Cr比（随時尿）30以上～300ミリグラム/グラムCr未満
        J2042.Text = IIf(Not IsDBNull(Rd("tb1_J2042")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2042")), "0")
        '尿アルブミン/Cr比（随時尿）300以上～ミリグラム/グラムCr未満
        J2043.Text = IIf(Not IsDBNull(Rd("tb1_J2043")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2043")), "0")
        'アルブミン定量（24時間蓄尿）
        '－30※mg/日未満
        J2051.Text = IIf(Not IsDBNull(Rd("tb1_J2051")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2051")), "0")
        '30以上～300未満※mg/日未満
        J2052.Text = IIf(Not IsDBNull(Rd("tb1_J2052")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2052")), "0")
        '300以上～※mg/日未満
        J2053.Text = IIf(Not IsDBNull(Rd("tb1_J2053")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2053")), "0")
        '「1,0～1,9※g/gCr」未満
        J2061.Text = IIf(Not IsDBNull(Rd("tb1_J2061")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2061")), "0")
        '「2,0～9,9※g/gCr」未満
        J2062.Text = IIf(Not IsDBNull(Rd("tb1_J2062")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2062")), "0")
        '「10,0～g/gCr」未満
        J2063.Text = IIf(Not IsDBNull(Rd("tb1_J2063")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2063")), "0")
        '「0,15～0,49※g/gCr」未満
        J2071.Text = IIf(Not IsDBNull(Rd("tb1_J2071")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2071")), "0")
        '「0,5～0,99※g/gCr」未満
        J2072.Text = IIf(Not IsDBNull(Rd("tb1_J2072")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2072")), "0")
        '「1,0～1,9※g/gCr」未満
        J2073.Text = IIf(Not IsDBNull(Rd("tb1_J2073")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2073")), "0")

        '４－５－２．微量アルブミン尿を改善する診療を担当する機会
        '尿アルブミン/Cr比（尿アルブミン/Cr比（随時尿）（ミリグラム/グラムCr））
        '30以上～300ミリグラム/グラムCr未満
        J2081.Text = IIf(Not IsDBNull(Rd("tb1_J2081")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2081")), "0")
        '300以上～ミリグラム/グラムCr未満
        J2082.Text = IIf(Not IsDBNull(Rd("tb1_J2082")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2082")), "0")
        '30以上～※mg/日未満
        J2083.Text = IIf(Not IsDBNull(Rd("tb1_J2083")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2083")), "0")

        '４－６．１年後微量アルブミン尿診断機会
        '一年後微量アルブミン尿の診断に関する検査データ
        '随時尿尿蛋白
        '尿蛋白（－）
        J7011.Text = IIf(Not IsDBNull(Rd("tb1_J7011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J7011")), "0")
        '尿蛋白（±）
        J7012.Text = IIf(Not IsDBNull(Rd("tb1_J7012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J7012")), "0")
        '尿蛋白（＋）
        J7013.Text = IIf(Not IsDBNull(Rd("tb1_J7013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J7013")), "0")
        '血清クレアチニン
        '血清クレアチニン_女性
        J7021.Text = IIf(Not IsDBNull(Rd("tb1_J7021")), String.Format("{0:###,###,###,##0}", Rd("tb1_J7021")), "0")
        '血清クレアチニン_男性
        J7022.Text = IIf(Not IsDBNull(Rd("tb1_J7022")), String.Format("{0:###,###,###,##0}", Rd("tb1_J7022")), "0")
        '血清クレアチニン_不明
        J7023.Text = IIf(Not IsDBNull(Rd("tb1_J7023")), String.Format("{0:###,###,###,##0}", Rd("tb1_J7023")), "0")
        '一年後糖尿性腎症確認時ｅGFR
        'ｅGFR－30未満
        J7031.Text = IIf(Not IsDBNull(Rd("tb1_J7031")), String.Format("{0:###,###,###,##0}", Rd("tb1_J7031")), "0")
        'ｅGFR30以上～45未満
        J7032.Text = IIf(Not IsDBNull(Rd("tb1_J7032")), String.Format("{0:###,###,###,##0}", Rd("tb1_J7032")), "0")
        'ｅGFR45以上～60未満
        J7033.Text = IIf(Not IsDBNull(Rd("tb1_J7033")), String.Format("{0:###,###,###,##0}", Rd("tb1_J7033")), "0")

        '一年後微量アルブミン尿の診断に関する検査データ
        '1年後微量アルブミン尿確認時尿アルブミン/Cr比（随時尿）
        '－30ミリグラム/グラムCr未満
        J7041.Text = IIf(Not IsDBNull(Rd("tb1_J7041")), String.Format("{0:###,###,###,##0}", Rd("tb1_J7041")), "0")
        '30以上～300ミリグラム/グラムCr未満
        J7042.Text = IIf(Not IsDBNull(Rd("tb1_J7042")), String.Format("{0:###,###,###,##0}", Rd("tb1_J7042")), "0")
        '300以上～ミリグラム/グラムCr未満
        J7043.Text = IIf(Not IsDBNull(Rd("tb1_J7043")), String.Format("{0:###,###,###,##0}", Rd("tb1_J7043")), "0")
        '1年後微量アルブミン尿確認時アルブミン定量（24時間蓄尿）
        '－30※mg/日未満
        J7051.Text = IIf(Not IsDBNull(Rd("tb1_J7051")), String.Format("{0:###,###,###,##0}", Rd("tb1_J7051")), "0")
        '30以上～300未満※mg/日未満
        J7052.Text = IIf(Not IsDBNull(Rd("tb1_J7052")), String.Format("{0:###,###,###,##0}", Rd("tb1_J7052")), "0")
        '300以上～※mg/日未満
        J7053.Text = IIf(Not IsDBNull(Rd("tb1_J7053")), String.Format("{0:###,###,###,##0}", Rd("tb1_J7053")), "0")
        '「1,0～1,9※g/gCr」未満
        J7061.Text = IIf(Not IsDBNull(Rd("tb1_J7061")), String.Format("{0:###,###,###,##0}", Rd("tb1_J7061")), "0")
        '「2,0～9,9※g/gCr」未満
        J7062.Text = IIf(Not IsDBNull(Rd("tb1_J7062")), String.Format("{0:###,###,###,##0}", Rd("tb1_J7062")), "0")
        '「10,0～g/gCr」未満
        J7063.Text = IIf(Not IsDBNull(Rd("tb1_J7063")), String.Format("{0:###,###,###,##0}", Rd("tb1_J7063")), "0")
        '「0,15～0,49※g/gCr」未満
        J7071.Text = IIf(Not IsDBNull(Rd("tb1_J7071")), String.Format("{0:###,###,###,##0}", Rd("tb1_J7071")), "0")
        '「0,5～0,99※g/gCr」未満
        J7072.Text = IIf(Not IsDBNull(Rd("tb1_J7072")), String.Format("{0:###,###,###,##0}", Rd("tb1_J7072")), "0")
        '「1,0～1,9※g/gCr」未満
        J7073.Text = IIf(Not IsDBNull(Rd("tb1_J7073")), String.Format("{0:###,###,###,##0}", Rd("tb1_J7073")), "0")
        'eGFRの診断機会
        '1年後糖尿性腎症eGFR
        'eGFR－30未満
        J7081.Text = IIf(Not IsDBNull(Rd("tb1_J7081")), String.Format("{0:###,###,###,##0}", Rd("tb1_J7081")), "0")
        'eGFR30以上～45未満
        J7082.Text = IIf(Not IsDBNull(Rd("tb1_J7082")), String.Format("{0:###,###,###,##0}", Rd("tb1_J7082")), "0")
        'eGFR45以上～60未満
        J7083.Text = IIf(Not IsDBNull(Rd("tb1_J7083")), String.Format("{0:###,###,###,##0}", Rd("tb1_J7083")), "0")

        '４－７．微量アルブミン尿診断後１年後非診断機会（尿糖３＋以上）
        '随時尿尿蛋白
        '尿蛋白（－）
        J3011.Text = IIf(Not IsDBNull(Rd("tb1_J3011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3011")), "0")
        '尿蛋白（±）
        J3012.Text = IIf(Not IsDBNull(Rd("tb1_J3012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3012")), "0")
        '尿蛋白（＋）
        J3013.Text = IIf(Not IsDBNull(Rd("tb1_J3013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3013")), "0")

        '1年後微量アルブミン尿確認時血清クレアチニン
        '血清クレアチニン_女性
        J3021.Text = IIf(Not IsDBNull(Rd("tb1_J3021")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3021")), "0")
        '血清クレアチニン_男性
        J3022.Text = IIf(Not IsDBNull(Rd("tb1_J3022")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3022")), "0")
        '血清クレアチニン_不明
        J3023.Text = IIf(Not IsDBNull(Rd("tb1_J3023")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3023")), "0")

        '一年後糖尿性腎症確認時ｅGFR
        'ｅGFR－30未満
        J3031.Text = IIf(Not IsDBNull(Rd("tb1_J3031")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3031")), "0")
        'ｅGFR30以上～45未満
        J3032.Text = IIf(Not IsDBNull(Rd("tb1_J3032")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3032")), "0")
        'ｅGFR45以上～60未満
        J3033.Text = IIf(Not IsDBNull(Rd("tb1_J3033")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3033")), "0")

        '1年後微量アルブミン尿確認時尿アルブミン/Cr比（随時尿）（ミリグラム/グラムCr）
        '－30ミリグラム/グラムCr未満
        J3041.Text = IIf(Not IsDBNull(Rd("tb1_J3041")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3041")), "0")
        '30以上～300ミリグラム/グラムCr未満
        J3042.Text = IIf(Not IsDBNull(Rd("tb1_J3042")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3042")), "0")
        '300以上～ミリグラム/グラムCr未満
        J3043.Text = IIf(Not IsDBNull(Rd("tb1_J3043")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3043")), "0")

        '1年後微量アルブミン尿確認時アルブミン定量（24時間蓄尿）（ml/日）
        '－30※mg/日未満
        J3051.Text = IIf(Not IsDBNull(Rd("tb1_J3051")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3051")), "0")
        '30以上～300未満※mg/日未満
        J3052.Text = IIf(Not IsDBNull(Rd("tb1_J3052")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3052")), "0")
        '300以上～※mg/日未満
        J3053.Text = IIf(Not IsDBNull(Rd("tb1_J3053")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3053")), "0")
        '「1,0～1,9※g/gCr」未満
        J3061.Text = IIf(Not IsDBNull(Rd("tb1_J3061")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3061")), "0")
        '「2,0～9,9※g/gCr」未満
        J3062.Text = IIf(Not IsDBNull(Rd("tb1_J3062")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3062")), "0")
        '「10,0～g/gCr」未満
        J3063.Text = IIf(Not IsDBNull(Rd("tb1_J3063")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3063")), "0")
        '「0,15～0,49※g/gCr」未満
        J3071.Text = IIf(Not IsDBNull(Rd("tb1_J3071")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3071")), "0")
        '「0,5～0,99※g/gCr」未満
        J3072.Text = IIf(Not IsDBNull(Rd("tb1_J3072")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3072")), "0")
        '「1,0～1,9※g/gCr」未満
        J3073.Text = IIf(Not IsDBNull(Rd("tb1_J3073")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3073")), "0")

        '1年後糖尿性腎症eGFR
        'eGFR－30未満
        J3081.Text = IIf(Not IsDBNull(Rd("tb1_J3081")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3081")), "0")
        'eGFR30以上～45未満
        J3082.Text = IIf(Not IsDBNull(Rd("tb1_J3082")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3082")), "0")
        'eGFR45以上～60未満
        J3083.Text = IIf(Not IsDBNull(Rd("tb1_J3083")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3083")), "0")

        '４－７－２．微量アルブミン尿診断後１年後微量アルブミン尿を担当する機会　
        '1年後微量アルブミン尿確認時尿アルブミン/Cr比（随時尿）（ミリグラム/グラムCr）
        '－30ミリグラム/グラムCr未満
        J5011.Text = IIf(Not IsDBNull(Rd("tb1_J5011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5011")), "0")
        '30以上～300ミリグラム/グラムCr未満
        J5012.Text = IIf(Not IsDBNull(Rd("tb1_J5012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5012")), "0")
        '300以上～ミリグラム/グラムCr未満
        J5013.Text = IIf(Not IsDBNull(Rd("tb1_J5013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5013")), "0")

        '1年後微量アルブミン尿確認時アルブミン定量（24時間蓄尿）（ml/日）
        '－30※mg/日未満
        J5021.Text = IIf(Not IsDBNull(Rd("tb1_J5021")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5021")), "0")
        '30以上～300未満※mg/日未満
        J5022.Text = IIf(Not IsDBNull(Rd("tb1_J5022")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5022")), "0")
        '300以上～※mg/日未満
        J5023.Text = IIf(Not IsDBNull(Rd("tb1_J5023")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5023")), "0")
        '「1,0～1,9※g/gCr」未満
        J5031.Text = IIf(Not IsDBNull(Rd("tb1_J5031")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5031")), "0")
        '「2,0～9,9※g/gCr」未満
        J5032.Text = IIf(Not IsDBNull(Rd("tb1_J5032")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5032")), "0")
        '「10,0～g/gCr」未満
        J5033.Text = IIf(Not IsDBNull(Rd("tb1_J5033")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5033")), "0")
        '「0,15～0,49※g/gCr」未満
        J5041.Text = IIf(Not IsDBNull(Rd("tb1_J5041")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5041")), "0")
        '「0,5～0,99※g/gCr」未満
        J5042.Text = IIf(Not IsDBNull(Rd("tb1_J5042")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5042")), "0")
        '「1,0～1,9※g/gCr」未満
        J5043.Text = IIf(Not IsDBNull(Rd("tb1_J5043")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5043")), "0")

        '1年後アルブミン尿eGFR
        'eGFR－30未満
        J5051.Text = IIf(Not IsDBNull(Rd("tb1_J5051")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5051")), "0")
        'eGFR30以上～45未満
        J5052.Text = IIf(Not IsDBNull(Rd("tb1_J5052")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5052")), "0")
        'eGFR45以上～60未満
        J5053.Text = IIf(Not IsDBNull(Rd("tb1_J5053")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5053")), "0")

        '４－７－３．微量アルブミン尿診断後１年後顕性アルブミン尿を担当する機会　　　
        '1年後微量アルブミン尿確認時尿アルブミン/Cr比（随時尿）（ミリグラム/グラムCr）
        '－30ミリグラム/グラムCr未満
        J5061.Text = IIf(Not IsDBNull(Rd("tb1_J5061")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5061")), "0")
        '30以上～300ミリグラム/グラムCr未満
        J5062.Text = IIf(Not IsDBNull(Rd("tb1_J5062")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5062")), "0")
        '300以上～ミリグラム/グラムCr未満
        J5063.Text = IIf(Not IsDBNull(Rd("tb1_J5063")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5063")), "0")

        '1年後微量アルブミン尿確認時アルブミン定量（24時間蓄尿）（ml/日）
        '－30※mg/日未満
        J5071.Text = IIf(Not IsDBNull(Rd("tb1_J5071")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5071")), "0")
        '30以上～300未満※mg/日未満
        J5072.Text = IIf(Not IsDBNull(Rd("tb1_J5072")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5072")), "0")
        '300以上～※mg/日未満
        J5073.Text = IIf(Not IsDBNull(Rd("tb1_J5073")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5073")), "0")
        '「1,0～1,9※g/gCr」未満
        J5081.Text = IIf(Not IsDBNull(Rd("tb1_J5081")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5081")), "0")
        '「2,0～9,9※g/gCr」未満
        J5082.Text = IIf(Not IsDBNull(Rd("tb1_J5082")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5082")), "0")
        '「10,0～g/gCr」未満
        J5083.Text = IIf(Not IsDBNull(Rd("tb1_J5083")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5083")), "0")

        '４－８．微量アルブミン尿非診断後１年後非診断機会　
        '1年後微量アルブミン尿確認時尿アルブミン/Cr比（随時尿）（ミリグラム/グラムCr）
        '－30ミリグラム/グラムCr未満
        J4011.Text = IIf(Not IsDBNull(Rd("tb1_J4011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4011")), "0")
        '30以上～300ミリグラム/グラムCr未満
        J4012.Text = IIf(Not IsDBNull(Rd("tb1_J4012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4012")), "0")
        '300以上～ミリグラム/グラムCr未満
        J4013.Text = IIf(Not IsDBNull(Rd("tb1_J4013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4013")), "0")

        '1年後微量アルブミン尿確認時アルブミン定量（24時間蓄尿）（ml/日）
        '－30※mg/日未満
        J4021.Text = IIf(Not IsDBNull(Rd("tb1_J4021")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4021")), "0")
        '30以上～300未満※mg/日未満
        J4022.Text = IIf(Not IsDBNull(Rd("tb1_J4022")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4022")), "0")
        '300以上～※mg/日未満
        J4023.Text = IIf(Not IsDBNull(Rd("tb1_J4023")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4023")), "0")
        '「1,0～1,9※g/gCr」未満
        J4031.Text = IIf(Not IsDBNull(Rd("tb1_J4031")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4031")), "0")
        '「2,0～9,9※g/gCr」未満
        J4032.Text = IIf(Not IsDBNull(Rd("tb1_J4032")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4032")), "0")
        '「10,0～g/gCr」未満
        J4033.Text = IIf(Not IsDBNull(Rd("tb1_J4033")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4033")), "0")
        '「0,15～0,49※g/gCr」未満
        J4041.Text = IIf(Not IsDBNull(Rd("tb1_J4041")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4041")), "0")
        '「0,5～0,99※g/gCr」未満
        J4042.Text = IIf(Not IsDBNull(Rd("tb1_J4042")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4042")), "0")
        '「1,0～1,9※g/gCr」未満
        J4043.Text = IIf(Not IsDBNull(Rd("tb1_J4043")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4043")), "0")

        '1年後アルブミン尿eGFR
        'eGFR－30未満
        J4051.Text = IIf(Not IsDBNull(Rd("tb1_J4051")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4051")), "0")
        'eGFR30以上～45未満
        J4052.Text = IIf(Not IsDBNull(Rd("tb1_J4052")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4052")), "0")
        'eGFR45以上～60未満
        J4053.Text = IIf(Not IsDBNull(Rd("tb1_J4053")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4053")), "0")

        '4-8-3.微量アルブミン（2,9-3,0）尿非診断後１年後80以上eGFR60以上の機会
        '1年後微量アルブミン尿確認時尿アルブミン/Cr比（随時尿）（ミリグラム/グラムCr）
        '－30ミリグラム/グラムCr未満
        J4061.Text = IIf(Not IsDBNull(Rd("tb1_J4061")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4061")), "0")
        '30以上～300ミリグラム/グラムCr未満
        J4062.Text = IIf(Not IsDBNull(Rd("tb1_J4062")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4062")), "0")
        '300以上～ミリグラム/グラムCr未満
        J4063.Text = IIf(Not IsDBNull(Rd("tb1_J4063")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4063")), "0")

        '1年後微量アルブミン尿確認時アルブミン定量（24時間蓄尿）（ml/日）
        '－30※mg/日未満
        J4071.Text = IIf(Not IsDBNull(Rd("tb1_J4071")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4071")), "0")
        '30以上～300未満※mg/日未満
        J4072.Text = IIf(Not IsDBNull(Rd("tb1_J4072")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4072")), "0")
        '300以上～※mg/日未満
        J4073.Text = IIf(Not IsDBNull(Rd("tb1_J4073")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4073")), "0")
        '「1,0～1,9※g/gCr」未満
        J4081.Text = IIf(Not IsDBNull(Rd("tb1_J4081")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4081")), "0")
        '「2,0～9,9※g/gCr」未満
        J4082.Text = IIf(Not IsDBNull(Rd("tb1_J4082")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4082")), "0")
        '「10,0～g/gCr」未満
        J4083.Text = IIf(Not IsDBNull(Rd("tb1_J4083")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4083")), "0")

        ' Slot 0 is overwritten with an empty string on every call, so the array placed in the
        ' session never carries a slot 0 value left over from an earlier row or request. This slot
        ' is set before slot 1 and before the session write, so that both slots hold this row's
        ' state when the array is stored.
        gupdchk(0) = ""                                                         '排他制御
        ' Slot 1 gets the row's tb1_UPDCHK value exactly as the reader returns it. Unlike the
        ' display columns above, it gets no DBNull test and no number formatting, so the stored
        ' value keeps its raw type. If the column name is absent from the result set, the
        ' OdbcDataReader indexer throws IndexOutOfRangeException here, after all the display
        ' controls have already been filled.
        gupdchk(1) = Rd("tb1_UPDCHK")                                           '更新情報退避
        ' The whole array is stored under the session key "UpdChk", so it stays available to later
        ' requests in the same user session. This line must come after both slots are set. If it
        ' were moved earlier, the session could hold a slot 1 value from a previous row rather
        ' than the one just displayed.
        Session("UpdChk") = gupdchk                                             '更新情報退避

        ' Every call that gets this far returns True, whatever the column values were; a DBNull in
        ' any display column only changes that control's text to "0". The only way out without
        ' reaching this line is an exception, such as a missing column name in the reader, and
        ' that exception passes to the caller.
        Return True                                                             '関数の戻り
    End Function

End Class
