' Fills a page's display controls from one database row read through ODBC, then saves row-check
' values for later requests. Gamen_Set is given a reader already on a row whose columns carry the
' prefixes tb1_ to tb5_. It copies each amount into the control with the matching name, as
' digit-grouped text, and shows a database null as "0". It then fills the year heading and the two
' name fields from lookups through cm. Last, it puts the UPDCHK value of each prefix group into
' session state under "UpdChk".
Imports System.Data.Odbc
Imports System.Web.UI

Partial Public Class HT012画53
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Rd must already be on a row (Read returned True), because every Rd("name") reads the current
    ''' row. Each named column must be in the result set, or the reader's indexer throws
    ''' IndexOutOfRangeException and the method stops partway, leaving earlier controls already
    ''' filled. There is no False path: the method either returns True or throws.
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        '****************************************************************************
        '       画面情報表示処理   Call CD定義   GAMEN_SET
        '       IN       Rd : DataReader
        '****************************************************************************

        '1．特定健康診査に係る費用額

        H181.Text = IIf(IsDBNull(Rd("tb1_H0181")) = False, String.Format("{0:###,###,##0}", Rd("tb1_H0181")), "0")
        ' Each column ending in 1 uses "###,###,##0" and each ending in 2 or 3 uses the longer
        ' "###,###,###,##0". In a custom format the number of # signs does not cap the digits, so
        ' both give the same text: 1234567 becomes "1,234,567" and 0 becomes "0", because the
        ' trailing 0 placeholder always prints one digit. Any fraction is rounded to a whole
        ' number. The group separator comes from the current culture.
        H182.Text = IIf(IsDBNull(Rd("tb1_H0182")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_H0182")), "0")
        H183.Text = IIf(IsDBNull(Rd("tb1_H0183")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_H0183")), "0")

        ' IIf evaluates both branches before choosing, so String.Format also runs when the value
        ' is DBNull. DBNull is not IFormattable, so that call just yields its empty ToString text
        ' instead of throwing, and the "0" branch is the one kept.
        H191.Text = IIf(IsDBNull(Rd("tb1_H0191")) = False, String.Format("{0:###,###,##0}", Rd("tb1_H0191")), "0")
        H192.Text = IIf(IsDBNull(Rd("tb1_H0192")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_H0192")), "0")
        H193.Text = IIf(IsDBNull(Rd("tb1_H0193")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_H0193")), "0")

        H201.Text = IIf(IsDBNull(Rd("tb1_H0201")) = False, String.Format("{0:###,###,##0}", Rd("tb1_H0201")), "0")
        H202.Text = IIf(IsDBNull(Rd("tb1_H0202")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_H0202")), "0")
        H203.Text = IIf(IsDBNull(Rd("tb1_H0203")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_H0203")), "0")

        H211.Text = IIf(IsDBNull(Rd("tb1_H0211")) = False, String.Format("{0:###,###,##0}", Rd("tb1_H0211")), "0")
        H212.Text = IIf(IsDBNull(Rd("tb1_H0212")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_H0212")), "0")
        H213.Text = IIf(IsDBNull(Rd("tb1_H0213")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_H0213")), "0")

        H221.Text = IIf(IsDBNull(Rd("tb1_H0221")) = False, String.Format("{0:###,###,##0}", Rd("tb1_H0221")), "0")
        H222.Text = IIf(IsDBNull(Rd("tb1_H0222")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_H0222")), "0")
        H223.Text = IIf(IsDBNull(Rd("tb1_H0223")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_H0223")), "0")

        H231.Text = IIf(IsDBNull(Rd("tb1_H0231")) = False, String.Format("{0:###,###,##0}", Rd("tb1_H0231")), "0")
        H232.Text = IIf(IsDBNull(Rd("tb1_H0232")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_H0232")), "0")
        H233.Text = IIf(IsDBNull(Rd("tb1_H0233")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_H0233")), "0")

        H241.Text = IIf(IsDBNull(Rd("tb1_H0241")) = False, String.Format("{0:###,###,##0}", Rd("tb1_H0241")), "0")
        H242.Text = IIf(IsDBNull(Rd("tb1_H0242")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_H0242")), "0")
        H243.Text = IIf(IsDBNull(Rd("tb1_H0243")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_H0243")), "0")

        H251.Text = IIf(IsDBNull(Rd("tb1_H0251")) = False, String.Format("{0:###,###,##0}", Rd("tb1_H0251")), "0")
        H252.Text = IIf(IsDBNull(Rd("tb1_H0252")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_H0252")), "0")
        H253.Text = IIf(IsDBNull(Rd("tb1_H0253")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_H0253")), "0")

        'その他
        H1181.Text = IIf(IsDBNull(Rd("tb5_H1181")) = False, String.Format("{0:###,###,##0}", Rd("tb5_H1181")), "0")
        ' The tb5_ group follows the same naming rule as the tb1_ group: control H1nnk reads
        ' column tb5_H1nnk, where k = 1, 2 or 3 picks the column within a group of three.
        H1182.Text = IIf(IsDBNull(Rd("tb5_H1182")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_H1182")), "0")
        H1183.Text = IIf(IsDBNull(Rd("tb5_H1183")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_H1183")), "0")

        H1191.Text = IIf(IsDBNull(Rd("tb5_H1191")) = False, String.Format("{0:###,###,##0}", Rd("tb5_H1191")), "0")
        H1192.Text = IIf(IsDBNull(Rd("tb5_H1192")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_H1192")), "0")
        H1193.Text = IIf(IsDBNull(Rd("tb5_H1193")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_H1193")), "0")

        H1201.Text = IIf(IsDBNull(Rd("tb5_H1201")) = False, String.Format("{0:###,###,##0}", Rd("tb5_H1201")), "0")
        H1202.Text = IIf(IsDBNull(Rd("tb5_H1202")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_H1202")), "0")
        H1203.Text = IIf(IsDBNull(Rd("tb5_H1203")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_H1203")), "0")

        H1211.Text = IIf(IsDBNull(Rd("tb5_H1211")) = False, String.Format("{0:###,###,##0}", Rd("tb5_H1211")), "0")
        H1212.Text = IIf(IsDBNull(Rd("tb5_H1212")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_H1212")), "0")
        H1213.Text = IIf(IsDBNull(Rd("tb5_H1213")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_H1213")), "0")

        H1221.Text = IIf(IsDBNull(Rd("tb5_H1221")) = False, String.Format("{0:###,###,##0}", Rd("tb5_H1221")), "0")
        H1222.Text = IIf(IsDBNull(Rd("tb5_H1222")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_H1222")), "0")
        H1223.Text = IIf(IsDBNull(Rd("tb5_H1223")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_H1223")), "0")

        H1231.Text = IIf(IsDBNull(Rd("tb5_H1231")) = False, String.Format("{0:###,###,##0}", Rd("tb5_H1231")), "0")
        H1232.Text = IIf(IsDBNull(Rd("tb5_H1232")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_H1232")), "0")
        H1233.Text = IIf(IsDBNull(Rd("tb5_H1233")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_H1233")), "0")

        H1241.Text = IIf(IsDBNull(Rd("tb5_H1241")) = False, String.Format("{0:###,###,##0}", Rd("tb5_H1241")), "0")
        H1242.Text = IIf(IsDBNull(Rd("tb5_H1242")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_H1242")), "0")
        H1243.Text = IIf(IsDBNull(Rd("tb5_H1243")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_H1243")), "0")

        H1251.Text = IIf(IsDBNull(Rd("tb5_H1251")) = False, String.Format("{0:###,###,##0}", Rd("tb5_H1251")), "0")
        H1252.Text = IIf(IsDBNull(Rd("tb5_H1252")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_H1252")), "0")
        H1253.Text = IIf(IsDBNull(Rd("tb5_H1253")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_H1253")), "0")

        '              	       　 　　　　　　特定健康診査（再掲）

        H761.Text = IIf(IsDBNull(Rd("tb2_H0761")) = False, String.Format("{0:###,###,##0}", Rd("tb2_H0761")), "0")
        ' For the tb2_ group, control Hnnk reads column tb2_H0nnk. The leading zero in the column
        ' name is dropped in the control name, so H761 pairs with tb2_H0761.
        H762.Text = IIf(IsDBNull(Rd("tb2_H0762")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_H0762")), "0")
        H763.Text = IIf(IsDBNull(Rd("tb2_H0763")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_H0763")), "0")

        H771.Text = IIf(IsDBNull(Rd("tb2_H0771")) = False, String.Format("{0:###,###,##0}", Rd("tb2_H0771")), "0")
        H772.Text = IIf(IsDBNull(Rd("tb2_H0772")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_H0772")), "0")
        H773.Text = IIf(IsDBNull(Rd("tb2_H0773")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_H0773")), "0")

        H781.Text = IIf(IsDBNull(Rd("tb2_H0781")) = False, String.Format("{0:###,###,##0}", Rd("tb2_H0781")), "0")
        H782.Text = IIf(IsDBNull(Rd("tb2_H0782")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_H0782")), "0")
        H783.Text = IIf(IsDBNull(Rd("tb2_H0783")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_H0783")), "0")

        H791.Text = IIf(IsDBNull(Rd("tb2_H0791")) = False, String.Format("{0:###,###,##0}", Rd("tb2_H0791")), "0")
        H792.Text = IIf(IsDBNull(Rd("tb2_H0792")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_H0792")), "0")
        H793.Text = IIf(IsDBNull(Rd("tb2_H0793")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_H0793")), "0")

        H801.Text = IIf(IsDBNull(Rd("tb2_H0801")) = False, String.Format("{0:###,###,##0}", Rd("tb2_H0801")), "0")
        H802.Text = IIf(IsDBNull(Rd("tb2_H0802")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_H0802")), "0")
        H803.Text = IIf(IsDBNull(Rd("tb2_H0803")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_H0803")), "0")

        H811.Text = IIf(IsDBNull(Rd("tb2_H0811")) = False, String.Format("{0:###,###,##0}", Rd("tb2_H0811")), "0")
        H812.Text = IIf(IsDBNull(Rd("tb2_H0812")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_H0812")), "0")
        H813.Text = IIf(IsDBNull(Rd("tb2_H0813")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_H0813")), "0")

        H821.Text = IIf(IsDBNull(Rd("tb2_H0821")) = False, String.Format("{0:###,###,##0}", Rd("tb2_H0821")), "0")
        H822.Text = IIf(IsDBNull(Rd("tb2_H0822")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_H0822")), "0")
        H823.Text = IIf(IsDBNull(Rd("tb2_H0823")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_H0823")), "0")

        H831.Text = IIf(IsDBNull(Rd("tb2_H0831")) = False, String.Format("{0:###,###,##0}", Rd("tb2_H0831")), "0")
        H832.Text = IIf(IsDBNull(Rd("tb2_H0832")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_H0832")), "0")
        H833.Text = IIf(IsDBNull(Rd("tb2_H0833")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_H0833")), "0")

        'その他

        If IsDBNull(Rd("tb3_H0841")) = False Then
            ' This If/Else gives the same result as the IIf form used elsewhere, but only
            ' evaluates the branch it takes. If the column holds a string rather than a number,
            ' String.Format ignores the numeric pattern and shows the string unchanged.
            H841.Text = String.Format("{0:###,###,##0}", Rd("tb3_H0841"))
        Else
            H841.Text = "0"
        End If

        ' Same null-to-"0" rule as the line above.
        If IsDBNull(Rd("tb3_H0842")) = False Then
            H842.Text = String.Format("{0:###,###,###,##0}", Rd("tb3_H0842"))
        Else
            H842.Text = "0"
        End If

        ' Same null-to-"0" rule as the line above.
        If IsDBNull(Rd("tb3_H0843")) = False Then
            H843.Text = String.Format("{0:###,###,###,##0}", Rd("tb3_H0843"))
        Else
            H843.Text = "0"
        End If

        ' From here, the tb3_ columns go back to the IIf form with the same mapping, Hnnk from
        ' tb3_H0nnk.
        H851.Text = IIf(IsDBNull(Rd("tb3_H0851")) = False, String.Format("{0:###,###,##0}", Rd("tb3_H0851")), "0")
        H852.Text = IIf(IsDBNull(Rd("tb3_H0852")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_H0852")), "0")
        H853.Text = IIf(IsDBNull(Rd("tb3_H0853")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_H0853")), "0")

        H861.Text = IIf(IsDBNull(Rd("tb3_H0861")) = False, String.Format("{0:###,###,##0}", Rd("tb3_H0861")), "0")
        H862.Text = IIf(IsDBNull(Rd("tb3_H0862")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_H0862")), "0")
        H863.Text = IIf(IsDBNull(Rd("tb3_H0863")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_H0863")), "0")

        H871.Text = IIf(IsDBNull(Rd("tb3_H0871")) = False, String.Format("{0:###,###,##0}", Rd("tb3_H0871")), "0")
        H872.Text = IIf(IsDBNull(Rd("tb3_H0872")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_H0872")), "0")
        H873.Text = IIf(IsDBNull(Rd("tb3_H0873")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_H0873")), "0")

        H881.Text = IIf(IsDBNull(Rd("tb3_H0881")) = False, String.Format("{0:###,###,##0}", Rd("tb3_H0881")), "0")
        H882.Text = IIf(IsDBNull(Rd("tb3_H0882")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_H0882")), "0")
        H883.Text = IIf(IsDBNull(Rd("tb3_H0883")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_H0883")), "0")

        H891.Text = IIf(IsDBNull(Rd("tb3_H0891")) = False, String.Format("{0:###,###,##0}", Rd("tb3_H0891")), "0")
        H892.Text = IIf(IsDBNull(Rd("tb3_H0892")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_H0892")), "0")
        H893.Text = IIf(IsDBNull(Rd("tb3_H0893")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_H0893")), "0")

        H901.Text = IIf(IsDBNull(Rd("tb3_H0901")) = False, String.Format("{0:###,###,##0}", Rd("tb3_H0901")), "0")
        H902.Text = IIf(IsDBNull(Rd("tb3_H0902")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_H0902")), "0")
        H903.Text = IIf(IsDBNull(Rd("tb3_H0903")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_H0903")), "0")

        H911.Text = IIf(IsDBNull(Rd("tb3_H0911")) = False, String.Format("{0:###,###,##0}", Rd("tb3_H0911")), "0")
        H912.Text = IIf(IsDBNull(Rd("tb3_H0912")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_H0912")), "0")
        H913.Text = IIf(IsDBNull(Rd("tb3_H0913")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_H0913")), "0")

        '              	       　 　　　　　　利用者負担額

        H921.Text = IIf(IsDBNull(Rd("tb4_H0921")) = False, String.Format("{0:###,###,##0}", Rd("tb4_H0921")), "0")
        ' The tb4_ group supplies two runs of controls, H921–H973 here and H981–H993 below, both
        ' with the same formatting.
        H922.Text = IIf(IsDBNull(Rd("tb4_H0922")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_H0922")), "0")
        H923.Text = IIf(IsDBNull(Rd("tb4_H0923")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_H0923")), "0")


        H931.Text = IIf(IsDBNull(Rd("tb4_H0931")) = False, String.Format("{0:###,###,##0}", Rd("tb4_H0931")), "0")
        H932.Text = IIf(IsDBNull(Rd("tb4_H0932")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_H0932")), "0")
        H933.Text = IIf(IsDBNull(Rd("tb4_H0933")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_H0933")), "0")

        H941.Text = IIf(IsDBNull(Rd("tb4_H0941")) = False, String.Format("{0:###,###,##0}", Rd("tb4_H0941")), "0")
        H942.Text = IIf(IsDBNull(Rd("tb4_H0942")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_H0942")), "0")
        H943.Text = IIf(IsDBNull(Rd("tb4_H0943")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_H0943")), "0")


        H951.Text = IIf(IsDBNull(Rd("tb4_H0951")) = False, String.Format("{0:###,###,##0}", Rd("tb4_H0951")), "0")
        H952.Text = IIf(IsDBNull(Rd("tb4_H0952")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_H0952")), "0")
        H953.Text = IIf(IsDBNull(Rd("tb4_H0953")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_H0953")), "0")

        H961.Text = IIf(IsDBNull(Rd("tb4_H0961")) = False, String.Format("{0:###,###,##0}", Rd("tb4_H0961")), "0")
        H962.Text = IIf(IsDBNull(Rd("tb4_H0962")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_H0962")), "0")
        H963.Text = IIf(IsDBNull(Rd("tb4_H0963")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_H0963")), "0")

        H971.Text = IIf(IsDBNull(Rd("tb4_H0971")) = False, String.Format("{0:###,###,##0}", Rd("tb4_H0971")), "0")
        H972.Text = IIf(IsDBNull(Rd("tb4_H0972")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_H0972")), "0")
        H973.Text = IIf(IsDBNull(Rd("tb4_H0973")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_H0973")), "0")


        '              	       　 　　　　　　　　給付額

        H981.Text = IIf(IsDBNull(Rd("tb4_H0981")) = False, String.Format("{0:###,###,##0}", Rd("tb4_H0981")), "0")
        ' These last amount fields also come from tb4_ columns, so all tb4_ values in the row must
        ' be present together with the earlier groups.
        H982.Text = IIf(IsDBNull(Rd("tb4_H0982")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_H0982")), "0")
        H983.Text = IIf(IsDBNull(Rd("tb4_H0983")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_H0983")), "0")

        H991.Text = IIf(IsDBNull(Rd("tb4_H0991")) = False, String.Format("{0:###,###,##0}", Rd("tb4_H0991")), "0")
        H992.Text = IIf(IsDBNull(Rd("tb4_H0992")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_H0992")), "0")
        H993.Text = IIf(IsDBNull(Rd("tb4_H0993")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_H0993")), "0")

        ' The year heading is worked out from gﾈﾝｹﾞﾂ, not from the reader. DateAdd with "yyyy" and
        ' -1 moves the date back one calendar year, keeping month and day where the date exists.
        ' ToString("yyyyMMdd") turns it into an 8-digit string for cm.GetWareki, and "年度" is added
        ' to that call's result. gﾈﾝｹﾞﾂ must convert to a Date for DateAdd to accept it.
        NENDO.Text = cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝｹﾞﾂ).ToString("yyyyMMdd")) & "年度"
        ' The condition passed to cm.Refer is the text "TCD=" followed by the current TCD.Text, so
        ' TCD must hold its code before this method runs. The Refer result replaces whatever TNM
        ' held.
        TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD=" & TCD.Text, "")
        ' The condition joins two terms with " And ": "TCD=" plus TCD.Text and "HCD=" plus
        ' HCD.Text. Both controls must therefore be set before the call.
        HNM.Text = cm.Refer("保険者マスタ", "HNM", "TCD=" & TCD.Text & " And " & "HCD=" & HCD.Text, "")

        ' Slot 0 is set to an empty string and slots 1 to 5 follow the table prefix numbers, so
        ' gupdchk must have at least six elements or the assignments below throw
        ' IndexOutOfRangeException.
        gupdchk(0) = ""
        ' The UPDCHK columns are copied as they are, with no null test or formatting. Unlike the
        ' amount columns, they keep their raw database values.
        gupdchk(1) = Rd("tb1_UPDCHK")
        gupdchk(2) = Rd("tb2_UPDCHK")
        gupdchk(3) = Rd("tb3_UPDCHK")
        gupdchk(4) = Rd("tb4_UPDCHK")
        gupdchk(5) = Rd("tb5_UPDCHK")
        ' Only the UpdChk key is set, so any other code reading Session("UpdChk") gets these
        ' values indexed by table prefix, with slot 0 unused.
        Session("UpdChk") = gupdchk


        ' The fixed True is the only return value, so a caller testing the result cannot tell a
        ' filled screen from any other outcome except by catching exceptions.
        Return True

    End Function

End Class
