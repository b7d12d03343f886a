Imports System.Data.Odbc

Partial Public Class GE0画6
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' 画面項目設定処理
    ''' </summary>
    ''' <param name="Rd">読込レコード</param>
    ''' <returns>
    '''   true  = 該当データあり
    '''   false = 該当データなし
    ''' </returns>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        '終了

        '２月の月報終了(確定). 短期前納分納付額/9(実績額)
        E04.Text = IIf(Not IsDBNull(Rd("tb1_G0E004")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E004")), "0")

        '３月の月報終了(確定). 短期前納分納付額/9(実績額)
        E08.Text = IIf(Not IsDBNull(Rd("tb1_G0E008")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E008")), "0")

        '４月の月報終了(確定). 短期前納分納付額/9(実績額)
        E12.Text = IIf(Not IsDBNull(Rd("tb1_G0E012")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E012")), "0")

        '５月の月報前速報値. 短期前納分納付額/9(実績額)
        E16.Text = IIf(Not IsDBNull(Rd("tb1_G0E016")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E016")), "0")

        '５月の月報前確定値. 短期前納分納付額/9(実績額)
        E162.Text = IIf(Not IsDBNull(Rd("tb1_G0E162")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E162")), "0")

        '５月の月報見込. 短期前納分納付額/9(実績額)
        E20.Text = IIf(Not IsDBNull(Rd("tb1_G0E020")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E020")), "0")

        '終了

        '２月の月報終了(確定). 主な修正1/9(実績額)
        E165.Text = IIf(Not IsDBNull(Rd("tb1_G0E165")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E165")), "0")

        '３月の月報終了(確定). 主な修正1/9(実績額)
        E156.Text = IIf(Not IsDBNull(Rd("tb1_G0E156")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E156")), "0")

        '４月の月報終了(確定). 主な修正1/9(実績額)
        E40.Text = IIf(Not IsDBNull(Rd("tb1_G0E040")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E040")), "0")

        '５月の月報前速報値. 主な修正1/9(実績額)
        E183.Text = IIf(Not IsDBNull(Rd("tb1_G0E183")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E183")), "0")

        '５月の月報前確定値. 主な修正1/9(実績額)
        E41.Text = IIf(Not IsDBNull(Rd("tb1_G0E041")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E041")), "0")

        '５月の月報見込. 主な修正1/9(実績額)
        E29.Text = IIf(Not IsDBNull(Rd("tb1_G0E029")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E029")), "0")

        '旧法終了

        '２月の月報終了(確定). 短期前納分納付額/11(実績額)
        E42.Text = IIf(Not IsDBNull(Rd("tb1_G0E042")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E042")), "0")

        '３月の月報終了(確定). 短期前納分納付額/11(実績額)
        E30.Text = IIf(Not IsDBNull(Rd("tb1_G0E030")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E030")), "0")

        '４月の月報終了(確定). 短期前納分納付額/11(実績額)
        E43.Text = IIf(Not IsDBNull(Rd("tb1_G0E043")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E043")), "0")

        '５月の月報前速報値. 短期前納分納付額/11(実績額)
        E177.Text = IIf(Not IsDBNull(Rd("tb1_G0E177")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E177")), "0")

        '５月の月報前確定値. 短期前納分納付額/11(実績額)
        E136.Text = IIf(Not IsDBNull(Rd("tb1_G0E136")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E136")), "0")

        '５月の月報見込. 短期前納分納付額/11(実績額)
        E44.Text = IIf(Not IsDBNull(Rd("tb1_G0E044")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E044")), "0")

        '旧法終了

        '２月の月報終了(確定). 主な修正2/11(実績額)
        E184.Text = IIf(Not IsDBNull(Rd("tb1_G0E184")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E184")), "0")

        '３月の月報終了(確定). 主な修正2/11(実績額)
        E45.Text = IIf(Not IsDBNull(Rd("tb1_G0E045")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E045")), "0")

        '４月の月報終了(確定). 主な修正2/11(実績額)
        E46.Text = IIf(Not IsDBNull(Rd("tb1_G0E046")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E046")), "0")

        '５月の月報前速報値. 主な修正2/11(実績額)
        E47.Text = IIf(Not IsDBNull(Rd("tb1_G0E047")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E047")), "0")

        '５月の月報前確定値. 主な修正2/11(実績額)
        E48.Text = IIf(Not IsDBNull(Rd("tb1_G0E048")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E048")), "0")

        '５月の月報見込. 主な修正2/11(実績額)
        E49.Text = IIf(Not IsDBNull(Rd("tb1_G0E049")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E049")), "0")

        '終了

        '２月の月報終了(確定). 準備金繰入額(単年度分)(実績額)
        E50.Text = IIf(Not IsDBNull(Rd("tb1_G0E050")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E050")), "0")

        '３月の月報終了(確定). 準備金繰入額(単年度分)(実績額)
        E51.Text = IIf(Not IsDBNull(Rd("tb1_G0E051")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E051")), "0")

        '４月の月報終了(確定). 準備金繰入額(単年度分)(実績額)
        E52.Text = IIf(Not IsDBNull(Rd("tb1_G0E052")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E052")), "0")

        '５月の月報前速報値. 準備金繰入額(単年度分)(実績額)
        E137.Text = IIf(Not IsDBNull(Rd("tb1_G0E137")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E137")), "0")

        '５月の月報前確定値. 準備金繰入額(単年度分)(実績額)
        E54.Text = IIf(Not IsDBNull(Rd("tb1_G0E054")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E054")), "0")

        '５月の月報見込. 準備金繰入額(単年度分)(実績額)
        E55.Text = IIf(Not IsDBNull(Rd("tb1_G0E055")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E055")), "0")

        '終了

        '２月の月報終了(確定). 準備金繰出金額(単年度分)(実績額)
        E56.Text = IIf(Not IsDBNull(Rd("tb1_G0E056")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E056")), "0")

        '３月の月報終了(確定). 準備金繰出金額(単年度分)(実績額)
        E57.Text = IIf(Not IsDBNull(Rd("tb1_G0E057")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E057")), "0")

        '４月の月報終了(確定). 準備金繰出金額(単年度分)(実績額)
        E58.Text = IIf(Not IsDBNull(Rd("tb1_G0E058")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E058")), "0")

        '５月の月報前速報値. 準備金繰出金額(単年度分)(実績額)
        E138.Text = IIf(Not IsDBNull(Rd("tb1_G0E138")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E138")), "0")

        '５月の月報前確定値. 準備金繰出金額(単年度分)(実績額)
        E60.Text = IIf(Not IsDBNull(Rd("tb1_G0E060")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E060")), "0")

        '５月の月報見込. 準備金繰出金額(単年度分)(実績額)
        E61.Text = IIf(Not IsDBNull(Rd("tb1_G0E061")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E061")), "0")

        '旧法終了

        '終了

        '２月の月報終了(確定). 準備金繰入額(上記以外の準備金)(実績額)
        E62.Text = IIf(Not IsDBNull(Rd("tb1_G0E062")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E062")), "0")

        '３月の月報終了(確定). 準備金繰入額(上記以外の準備金)(実績額)
        E63.Text = IIf(Not IsDBNull(Rd("tb1_G0E063")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E063")), "0")

        '４月の月報終了(確定). 準備金繰入額(上記以外の準備金)(実績額)
        E64.Text = IIf(Not IsDBNull(Rd("tb1_G0E064")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E064")), "0")

        '５月の月報前速報値. 準備金繰入額(上記以外の準備金)(実績額)
        E139.Text = IIf(Not IsDBNull(Rd("tb1_G0E139")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E139")), "0")

        '５月の月報前確定値. 準備金繰入額(上記以外の準備金)(実績額)
        E66.Text = IIf(Not IsDBNull(Rd("tb1_G0E066")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E066")), "0")

        '５月の月報見込. 準備金繰入額(上記以外の準備金)(実績額)
        E67.Text = IIf(Not IsDBNull(Rd("tb1_G0E067")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E067")), "0")

        '終了

        '２月の月報終了(確定). 準備金繰出金額(上記以外の準備金)(実績額)
        E68.Text = IIf(Not IsDBNull(Rd("tb1_G0E068")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E068")), "0")

        '３月の月報終了(確定). 準備金繰出金額(上記以外の準備金)(実績額)
        E69.Text = IIf(Not IsDBNull(Rd("tb1_G0E069")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E069")), "0")

        '４月の月報終了(確定). 準備金繰出金額(上記以外の準備金)(実績額)
        E70.Text = IIf(Not IsDBNull(Rd("tb1_G0E070")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E070")), "0")

        '５月の月報前速報値. 準備金繰出金額(上記以外の準備金)(実績額)
        E71.Text = IIf(Not IsDBNull(Rd("tb1_G0E071")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E071")), "0")

        '５月の月報前確定値. 準備金繰出金額(上記以外の準備金)(実績額)
        E72.Text = IIf(Not IsDBNull(Rd("tb1_G0E072")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E072")), "0")

        '５月の月報見込. 準備金繰出金額(上記以外の準備金)(実績額)
        E73.Text = IIf(Not IsDBNull(Rd("tb1_G0E073")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E073")), "0")

        '終了

        '２月の月報終了(確定). 合計(実績額)
        E74.Text = IIf(Not IsDBNull(Rd("tb1_G0E074")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E074")), "0")

        '３月の月報終了(確定). 合計(実績額)
        E75.Text = IIf(Not IsDBNull(Rd("tb1_G0E075")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E075")), "0")

        '４月の月報終了(確定). 合計(実績額)
        E76.Text = IIf(Not IsDBNull(Rd("tb1_G0E076")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E076")), "0")

        '５月の月報前速報値. 合計(実績額)
        E77.Text = IIf(Not IsDBNull(Rd("tb1_G0E077")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E077")), "0")

        '５月の月報前確定値. 合計(実績額)
        E78.Text = IIf(Not IsDBNull(Rd("tb1_G0E078")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E078")), "0")

        '５月の月報見込. 合計(実績額)
        E79.Text = IIf(Not IsDBNull(Rd("tb1_G0E079")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E079")), "0")

        '終了

        '２月の月報終了(確定). 当期総利益(損失)(実績額)
        E80.Text = IIf(Not IsDBNull(Rd("tb1_G0E080")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E080")), "0")

        '３月の月報終了(確定). 当期総利益(損失)(実績額)
        E81.Text = IIf(Not IsDBNull(Rd("tb1_G0E081")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E081")), "0")

        '４月の月報終了(確定). 当期総利益(損失)(実績額)
        E82.Text = IIf(Not IsDBNull(Rd("tb1_G0E082")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E082")), "0")

        '５月の月報前速報値. 当期総利益(損失)(実績額)
        E83.Text = IIf(Not IsDBNull(Rd("tb1_G0E083")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E083")), "0")

        '５月の月報前確定値. 当期総利益(損失)(実績額)
        E84.Text = IIf(Not IsDBNull(Rd("tb1_G0E084")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E084")), "0")

        '５月の月報見込. 当期総利益(損失)(実績額)
        E85.Text = IIf(Not IsDBNull(Rd("tb1_G0E085")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E085")), "0")

        '終了
        '２月の月報終了(確定). 利益剰余(損失)(実績額)
        E86.Text = IIf(Not IsDBNull(Rd("tb1_G0E086")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E086")), "0")

        '３月の月報終了(確定). 利益剰余(損失)(実績額)
        E87.Text = IIf(Not IsDBNull(Rd("tb1_G0E087")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E087")), "0")

        '４月の月報終了(確定). 利益剰余(損失)(実績額)
        E88.Text = IIf(Not IsDBNull(Rd("tb1_G0E088")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E088")), "0")

        '５月の月報前速報値. 利益剰余(損失)(実績額)
        E89.Text = IIf(Not IsDBNull(Rd("tb1_G0E089")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E089")), "0")

        '５月の月報前確定値. 利益剰余金(損失累計)(実績額)
        E90.Text = IIf(Not IsDBNull(Rd("tb1_G0E090")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E090")), "0")

        '終了
        ' 旧共済年金 法終了
        '　主な益1
        E178.Text = IIf(Not IsDBNull(Rd("tb1_G0E178")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E178")), "0")

        '　主な益2
        E179.Text = IIf(Not IsDBNull(Rd("tb1_G0E179")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E179")), "0")

        '旧法終了
        '　主な益（上記以外）1
        E180.Text = IIf(Not IsDBNull(Rd("tb1_G0E180")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E180")), "0")
        '　主な益（上記以外）2
        E181.Text = IIf(Not IsDBNull(Rd("tb1_G0E181")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E181")), "0")
        '　主な損（上記以外）
        E182.Text = IIf(Not IsDBNull(Rd("tb1_G0E182")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E182")), "0")

        '終了
        '2月 当期経常利益(損失)
        E140.Text = IIf(Not IsDBNull(Rd("tb1_G0E140")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E140")), "0")
        '3月 当期経常利益(損失)
        E141.Text = IIf(Not IsDBNull(Rd("tb1_G0E141")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E141")), "0")
        '4月 当期経常利益(損失)
        E142.Text = IIf(Not IsDBNull(Rd("tb1_G0E142")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E142")), "0")
        '5月月報前速報 当期経常利益(損失)
        E143.Text = IIf(Not IsDBNull(Rd("tb1_G0E143")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E143")), "0")
        '5月月報前確定 当期経常利益(損失)
        E144.Text = IIf(Not IsDBNull(Rd("tb1_G0E144")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E144")), "0")

        '終了
        '２月の月報終了(確定). 利率(実績額)
        E率1.Text = IIf(Not IsDBNull(Rd("tb1_RITU01")), String.Format("{0:##0.00}", Rd("tb1_RITU01")), "0")

        '３月の月報終了(確定). 利率(実績額)
        E率2.Text = IIf(Not IsDBNull(Rd("tb1_RITU02")), String.Format("{0:##0.00}", Rd("tb1_RITU02")), "0")
        '4月の月報終了(確定). 利率(実績額)
        E率3.Text = IIf(Not IsDBNull(Rd("tb1_RITU03")), String.Format("{0:##0.00}", Rd("tb1_RITU03")), "0")

        '９会計 準備金繰出金額(単年度分)
        YB9_1.Text = IIf(Not IsDBNull(Rd("tb1_G0E148")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E148")), "0")
        '９会計 準備金繰出金額(前年度からの繰越)
        YB9_2.Text = IIf(Not IsDBNull(Rd("tb1_G0E149")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E149")), "0")
        '１０会計 準備金繰出金額(単年度分)
        YB10_1.Text = IIf(Not IsDBNull(Rd("tb1_G0E150")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E150")), "0")
        '１０会計 準備金繰出金額(前年度からの繰越)
        YB10_2.Text = IIf(Not IsDBNull(Rd("tb1_G0E147")), String.Format("{0:###,###,###,##0}", Rd("tb1_G0E147")), "0")

        '備考１01
        備考１01.Text = IIf(Not IsDBNull(Rd("tb1_MSG101")), Rd("tb1_MSG101"), "")

        '備考１02
        備考１02.Text = IIf(Not IsDBNull(Rd("tb1_MSG102")), Rd("tb1_MSG102"), "")

        '備考１03
        備考１03.Text = IIf(Not IsDBNull(Rd("tb1_MSG103")), Rd("tb1_MSG103"), "")

        'セッションに退避
        gupdchk(0) = ""
        ' Slot 0 of the array is reset to an empty string and slot 1 takes the row's tb1_UPDCHK
        ' value, so the array carries the check value of exactly the row now on screen. Unlike
        ' every display column above, this column is read with no IsDBNull test and no fallback.
        ' Whatever the column holds is therefore passed straight into the array element.
        gupdchk(1) = Rd("tb1_UPDCHK")
        ' The whole array is stored under the session key "UpdChk", after both slots have been
        ' set, so a later request in the same session can compare against the value captured when
        ' this screen was filled. Code that reads it back must use this exact key and look at
        ' index 1. Index 0 always holds the empty string set just above.
        Session("UpdChk") = gupdchk

        ' The function has only this one exit, so it returns True on every call that finishes. A
        ' row where a column is missing does not make it return False. In that case, the reader's
        ' by-name indexer raises an exception at that column, and the controls assigned before
        ' that point keep their new values while the later ones are left unchanged.
        Return True

    End Function

End Class
