' Rebuilds the monthly GETUE0 totals for one year, one TCD value and one target HCD (gikbn1). It
' first calls cm.Data_Insert once per month from gskbn1 to gskbn2. It then sums the G0E columns of
' every GETUE0 row in that range whose TCD and HCD map to gikbn1 through NEWHCD in 保険者マスタ, grouped
' by year, month and TCD. Each grouped row is written back by an UPDATE onto the row whose HCD
' equals gikbn1, together with three capped percentage ratios RITU01 to RITU03. The summary query
' and the updates share one transaction on the db object, while the per-month calls run before it
' and outside it.
Imports ZALVANEX.ZALVANEX
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Data.SqlClient

Imports System.Runtime.InteropServices
Imports System.io
Imports ZALVANEX.ClsMaruhiOutput01

Partial Public Class ClsSummGpig

    ''' <summary>合_GE合</summary>
    Public Function 合_GE合() As Boolean

        '一時テーブル用

        Dim chk_OdbcR As OdbcDataReader = Nothing            'パラメータ取得SQL実行用
        ' Becomes True only after the commit. Every failure path rethrows, so a caller sees either
        ' True or an exception, never False.
        Dim bl_return As Boolean = False
        Dim bs_Where As String
        Dim bs_Select As String
        Dim str_Sql As String
        Dim whr As String
        ' Holds the three computed ratios, written to RITU01, RITU02 and RITU03 in that order.
        Dim rituval(2) As Decimal
        ' Working copy of the start month, advanced one month per pass of the loop below; gskbn1
        ' itself stays unchanged for the WHERE clause.
        Dim syk1 As String = gskbn1
        Dim syk2 As String = gskbn2

        '先にテーブル初期化(ﾃﾞﾀｰを削除)してから更新する(下記処理で削除してしまう)
        Do
            ' Called once per month before the summary query, so the query reads GETUE0 as it
            ' stands after these calls. The test is at the loop bottom, so this runs at least once
            ' even when gskbn1 is already past gskbn2. The Until test compares strings, and syk1
            ' is the DateAdd result converted back to text, so gskbn2 must be in that same text
            ' form for the loop to stop after the right month. These calls sit outside the Try, so
            ' their errors are neither wrapped nor rolled back here.
            cm.Data_Insert("GETUE0", gﾈﾝﾄﾞ, syk1, CInt(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()), CInt(gikbn1.ToString), CInt(gdiv.ToString))
            '月加算
            syk1 = DateAdd("m", 1, syk1)
        Loop Until syk1 > syk2

        '集計結果を一時テーブルに保存    
        bs_Where = " where tb1.nendo = '" & gﾈﾝﾄﾞ & "' and tb1.tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' The month range is inclusive and compared as text between quotes, so gskbn1 and gskbn2
        ' must match the stored format of tuki.
        bs_Where = bs_Where & " and tb1.tuki between '" & gskbn1 & "' and '" & gskbn2 & "' and "
        ' Correlated subquery: a GETUE0 row is counted when its TCD and HCD pair maps through
        ' 保険者マスタ to a NEWHCD equal to gikbn1, so several source HCDs can fold into one target. A
        ' pair with no master row yields NULL, which never equals gikbn1, so that row is left out.
        bs_Where = bs_Where & " (select NEWHCD from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD) = " & gikbn1.ToString
        ' Produces one result row per year, month and TCD. This text is appended directly after
        ' the FROM below, so it must keep its leading space and end with the GROUP BY.
        bs_Where = bs_Where & " group by nendo, tuki, tcd;"

        '集計 SELECT の編集
        bs_Select = "select "
        ' This column list must match the SET list in the update loop one for one, because each
        ' sum is read back by its tb1_ alias. A column added here needs the same name in both
        ' places. Columns absent from this list, for example G0E053, G0E059 and G0E091 to G0E134,
        ' are neither summed nor overwritten by the update.
        bs_Select = bs_Select & " NENDO"
        bs_Select = bs_Select & ",TUKI"
        bs_Select = bs_Select & ",TCD"
        bs_Select = bs_Select & ",sum(G0E001) as tb1_G0E001"
        bs_Select = bs_Select & ",sum(G0E002) as tb1_G0E002"
        bs_Select = bs_Select & ",sum(G0E003) as tb1_G0E003"
        bs_Select = bs_Select & ",sum(G0E004) as tb1_G0E004"
        bs_Select = bs_Select & ",sum(G0E005) as tb1_G0E005"
        bs_Select = bs_Select & ",sum(G0E006) as tb1_G0E006"
        bs_Select = bs_Select & ",sum(G0E007) as tb1_G0E007"
        bs_Select = bs_Select & ",sum(G0E008) as tb1_G0E008"
        bs_Select = bs_Select & ",sum(G0E009) as tb1_G0E009"
        bs_Select = bs_Select & ",sum(G0E010) as tb1_G0E010"
        bs_Select = bs_Select & ",sum(G0E011) as tb1_G0E011"
        bs_Select = bs_Select & ",sum(G0E012) as tb1_G0E012"
        bs_Select = bs_Select & ",sum(G0E013) as tb1_G0E013"
        bs_Select = bs_Select & ",sum(G0E014) as tb1_G0E014"
        bs_Select = bs_Select & ",sum(G0E015) as tb1_G0E015"
        bs_Select = bs_Select & ",sum(G0E016) as tb1_G0E016"
        bs_Select = bs_Select & ",sum(G0E017) as tb1_G0E017"
        bs_Select = bs_Select & ",sum(G0E018) as tb1_G0E018"
        bs_Select = bs_Select & ",sum(G0E019) as tb1_G0E019"
        bs_Select = bs_Select & ",sum(G0E020) as tb1_G0E020"
        bs_Select = bs_Select & ",sum(G0E021) as tb1_G0E021"
        bs_Select = bs_Select & ",sum(G0E022) as tb1_G0E022"
        bs_Select = bs_Select & ",sum(G0E023) as tb1_G0E023"
        bs_Select = bs_Select & ",sum(G0E024) as tb1_G0E024"
        bs_Select = bs_Select & ",sum(G0E025) as tb1_G0E025"
        bs_Select = bs_Select & ",sum(G0E026) as tb1_G0E026"
        bs_Select = bs_Select & ",sum(G0E027) as tb1_G0E027"
        bs_Select = bs_Select & ",sum(G0E028) as tb1_G0E028"
        bs_Select = bs_Select & ",sum(G0E029) as tb1_G0E029"
        bs_Select = bs_Select & ",sum(G0E030) as tb1_G0E030"
        bs_Select = bs_Select & ",sum(G0E031) as tb1_G0E031"
        bs_Select = bs_Select & ",sum(G0E032) as tb1_G0E032"
        bs_Select = bs_Select & ",sum(G0E033) as tb1_G0E033"
        bs_Select = bs_Select & ",sum(G0E034) as tb1_G0E034"
        bs_Select = bs_Select & ",sum(G0E035) as tb1_G0E035"
        bs_Select = bs_Select & ",sum(G0E036) as tb1_G0E036"
        bs_Select = bs_Select & ",sum(G0E037) as tb1_G0E037"
        bs_Select = bs_Select & ",sum(G0E038) as tb1_G0E038"
        bs_Select = bs_Select & ",sum(G0E039) as tb1_G0E039"
        bs_Select = bs_Select & ",sum(G0E040) as tb1_G0E040"
        bs_Select = bs_Select & ",sum(G0E041) as tb1_G0E041"
        bs_Select = bs_Select & ",sum(G0E042) as tb1_G0E042"
        bs_Select = bs_Select & ",sum(G0E043) as tb1_G0E043"
        bs_Select = bs_Select & ",sum(G0E044) as tb1_G0E044"
        bs_Select = bs_Select & ",sum(G0E045) as tb1_G0E045"
        bs_Select = bs_Select & ",sum(G0E046) as tb1_G0E046"
        bs_Select = bs_Select & ",sum(G0E047) as tb1_G0E047"
        bs_Select = bs_Select & ",sum(G0E048) as tb1_G0E048"
        bs_Select = bs_Select & ",sum(G0E049) as tb1_G0E049"
        bs_Select = bs_Select & ",sum(G0E050) as tb1_G0E050"
        bs_Select = bs_Select & ",sum(G0E051) as tb1_G0E051"
        bs_Select = bs_Select & ",sum(G0E052) as tb1_G0E052"
        bs_Select = bs_Select & ",sum(G0E054) as tb1_G0E054"
        bs_Select = bs_Select & ",sum(G0E055) as tb1_G0E055"
        bs_Select = bs_Select & ",sum(G0E056) as tb1_G0E056"
        bs_Select = bs_Select & ",sum(G0E057) as tb1_G0E057"
        bs_Select = bs_Select & ",sum(G0E058) as tb1_G0E058"
        bs_Select = bs_Select & ",sum(G0E060) as tb1_G0E060"
        bs_Select = bs_Select & ",sum(G0E061) as tb1_G0E061"
        bs_Select = bs_Select & ",sum(G0E062) as tb1_G0E062"
        bs_Select = bs_Select & ",sum(G0E063) as tb1_G0E063"
        bs_Select = bs_Select & ",sum(G0E064) as tb1_G0E064"
        bs_Select = bs_Select & ",sum(G0E066) as tb1_G0E066"
        bs_Select = bs_Select & ",sum(G0E067) as tb1_G0E067"
        bs_Select = bs_Select & ",sum(G0E068) as tb1_G0E068"
        bs_Select = bs_Select & ",sum(G0E069) as tb1_G0E069"
        bs_Select = bs_Select & ",sum(G0E070) as tb1_G0E070"
        bs_Select = bs_Select & ",sum(G0E071) as tb1_G0E071"
        bs_Select = bs_Select & ",sum(G0E072) as tb1_G0E072"
        bs_Select = bs_Select & ",sum(G0E073) as tb1_G0E073"
        bs_Select = bs_Select & ",sum(G0E074) as tb1_G0E074"
        bs_Select = bs_Select & ",sum(G0E075) as tb1_G0E075"
        bs_Select = bs_Select & ",sum(G0E076) as tb1_G0E076"
        bs_Select = bs_Select & ",sum(G0E077) as tb1_G0E077"
        bs_Select = bs_Select & ",sum(G0E078) as tb1_G0E078"
        bs_Select = bs_Select & ",sum(G0E079) as tb1_G0E079"
        bs_Select = bs_Select & ",sum(G0E080) as tb1_G0E080"
        bs_Select = bs_Select & ",sum(G0E081) as tb1_G0E081"
        bs_Select = bs_Select & ",sum(G0E082) as tb1_G0E082"
        bs_Select = bs_Select & ",sum(G0E083) as tb1_G0E083"
        bs_Select = bs_Select & ",sum(G0E084) as tb1_G0E084"
        bs_Select = bs_Select & ",sum(G0E085) as tb1_G0E085"
        bs_Select = bs_Select & ",sum(G0E086) as tb1_G0E086"
        bs_Select = bs_Select & ",sum(G0E087) as tb1_G0E087"
        bs_Select = bs_Select & ",sum(G0E088) as tb1_G0E088"
        bs_Select = bs_Select & ",sum(G0E089) as tb1_G0E089"
        bs_Select = bs_Select & ",sum(G0E090) as tb1_G0E090"
        bs_Select = bs_Select & ",sum(G0E135) as tb1_G0E135"
        bs_Select = bs_Select & ",sum(G0E136) as tb1_G0E136"
        bs_Select = bs_Select & ",sum(G0E137) as tb1_G0E137"
        bs_Select = bs_Select & ",sum(G0E138) as tb1_G0E138"
        bs_Select = bs_Select & ",sum(G0E139) as tb1_G0E139"
        bs_Select = bs_Select & ",sum(G0E140) as tb1_G0E140"
        bs_Select = bs_Select & ",sum(G0E141) as tb1_G0E141"
        bs_Select = bs_Select & ",sum(G0E142) as tb1_G0E142"
        bs_Select = bs_Select & ",sum(G0E143) as tb1_G0E143"
        bs_Select = bs_Select & ",sum(G0E144) as tb1_G0E144"
        bs_Select = bs_Select & ",sum(G0E147) as tb1_G0E147"
        bs_Select = bs_Select & ",sum(G0E148) as tb1_G0E148"
        bs_Select = bs_Select & ",sum(G0E149) as tb1_G0E149"
        bs_Select = bs_Select & ",sum(G0E150) as tb1_G0E150"
        bs_Select = bs_Select & ",sum(G0E150_A) as tb1_G0E150_A"
        bs_Select = bs_Select & ",sum(G0E151) as tb1_G0E151"
        bs_Select = bs_Select & ",sum(G0E152) as tb1_G0E152"
        bs_Select = bs_Select & ",sum(G0E153) as tb1_G0E153"
        bs_Select = bs_Select & ",sum(G0E154) as tb1_G0E154"
        bs_Select = bs_Select & ",sum(G0E155) as tb1_G0E155"
        bs_Select = bs_Select & ",sum(G0E156) as tb1_G0E156"
        bs_Select = bs_Select & ",sum(G0E157) as tb1_G0E157"
        bs_Select = bs_Select & ",sum(G0E160) as tb1_G0E160"
        bs_Select = bs_Select & ",sum(G0E161) as tb1_G0E161"
        bs_Select = bs_Select & ",sum(G0E162) as tb1_G0E162"
        bs_Select = bs_Select & ",sum(G0E163) as tb1_G0E163"
        bs_Select = bs_Select & ",sum(G0E164) as tb1_G0E164"
        bs_Select = bs_Select & ",sum(G0E165) as tb1_G0E165"
        bs_Select = bs_Select & ",sum(G0E166) as tb1_G0E166"
        bs_Select = bs_Select & ",sum(G0E167) as tb1_G0E167"
        bs_Select = bs_Select & ",sum(G0E177) as tb1_G0E177"
        bs_Select = bs_Select & ",sum(G0E178) as tb1_G0E178"
        bs_Select = bs_Select & ",sum(G0E179) as tb1_G0E179"
        bs_Select = bs_Select & ",sum(G0E180) as tb1_G0E180"
        bs_Select = bs_Select & ",sum(G0E181) as tb1_G0E181"
        bs_Select = bs_Select & ",sum(G0E182) as tb1_G0E182"
        bs_Select = bs_Select & ",sum(G0E183) as tb1_G0E183"
        bs_Select = bs_Select & ",sum(G0E184) as tb1_G0E184"

        ' The alias tb1 is what the WHERE clause and its correlated subquery refer to.
        bs_Select = bs_Select & " from GETUE0 as tb1"
        bs_Select = bs_Select & bs_Where

        Try
            ''ﾄﾗﾝｻﾞｸｼｮﾝ開始
            db.BeginTransaction()

            'パラメータテーブルから該当レコードを抽出（１ラインデータ）
            chk_OdbcR = db.ExecuteSql2(bs_Select, -1)

            '抽出レコード有(1件のはず)
            If chk_OdbcR.HasRows Then
                ' Each row here holds one month's totals for the TCD. The update for it is built
                ' and run before the next Read, while the reader stays open.
                Do While chk_OdbcR.Read

                    ' Key of the target row: same year, month and TCD as the group, but HCD fixed
                    ' to gikbn1, so the totals land on the gikbn1 row itself. If no such row
                    ' exists, the UPDATE matches no row.
                    whr = " where nendo = '" & chk_OdbcR("nendo") & "'"
                    whr = whr & " and tuki =  " & "'" & chk_OdbcR("tuki") & "'"
                    ' tcd and hcd are compared unquoted, as numbers, while nendo and tuki are
                    ' quoted.
                    whr = whr & " and tcd = " & chk_OdbcR("tcd") & " and hcd = " & gikbn1.ToString()

                    ' Each sum is concatenated exactly as the reader returns it, so the SQL text
                    ' depends on how those values convert to strings.
                    str_Sql = "update GETUE0 set "

                    str_Sql = str_Sql & " G0E001 = " & chk_OdbcR("tb1_G0E001")
                    str_Sql = str_Sql & ",G0E002 = " & chk_OdbcR("tb1_G0E002")
                    str_Sql = str_Sql & ",G0E003 = " & chk_OdbcR("tb1_G0E003")
                    str_Sql = str_Sql & ",G0E004 = " & chk_OdbcR("tb1_G0E004")
                    str_Sql = str_Sql & ",G0E005 = " & chk_OdbcR("tb1_G0E005")
                    str_Sql = str_Sql & ",G0E006 = " & chk_OdbcR("tb1_G0E006")
                    str_Sql = str_Sql & ",G0E007 = " & chk_OdbcR("tb1_G0E007")
                    str_Sql = str_Sql & ",G0E008 = " & chk_OdbcR("tb1_G0E008")
                    str_Sql = str_Sql & ",G0E009 = " & chk_OdbcR("tb1_G0E009")
                    str_Sql = str_Sql & ",G0E010 = " & chk_OdbcR("tb1_G0E010")
                    str_Sql = str_Sql & ",G0E011 = " & chk_OdbcR("tb1_G0E011")
                    str_Sql = str_Sql & ",G0E012 = " & chk_OdbcR("tb1_G0E012")
                    str_Sql = str_Sql & ",G0E013 = " & chk_OdbcR("tb1_G0E013")
                    str_Sql = str_Sql & ",G0E014 = " & chk_OdbcR("tb1_G0E014")
                    str_Sql = str_Sql & ",G0E015 = " & chk_OdbcR("tb1_G0E015")
                    str_Sql = str_Sql & ",G0E016 = " & chk_OdbcR("tb1_G0E016")
                    str_Sql = str_Sql & ",G0E017 = " & chk_OdbcR("tb1_G0E017")
                    str_Sql = str_Sql & ",G0E018 = " & chk_OdbcR("tb1_G0E018")
                    str_Sql = str_Sql & ",G0E019 = " & chk_OdbcR("tb1_G0E019")
                    str_Sql = str_Sql & ",G0E020 = " & chk_OdbcR("tb1_G0E020")
                    str_Sql = str_Sql & ",G0E021 = " & chk_OdbcR("tb1_G0E021")
                    str_Sql = str_Sql & ",G0E022 = " & chk_OdbcR("tb1_G0E022")
                    str_Sql = str_Sql & ",G0E023 = " & chk_OdbcR("tb1_G0E023")
                    str_Sql = str_Sql & ",G0E024 = " & chk_OdbcR("tb1_G0E024")
                    str_Sql = str_Sql & ",G0E025 = " & chk_OdbcR("tb1_G0E025")
                    str_Sql = str_Sql & ",G0E026 = " & chk_OdbcR("tb1_G0E026")
                    str_Sql = str_Sql & ",G0E027 = " & chk_OdbcR("tb1_G0E027")
                    str_Sql = str_Sql & ",G0E028 = " & chk_OdbcR("tb1_G0E028")
                    str_Sql = str_Sql & ",G0E029 = " & chk_OdbcR("tb1_G0E029")
                    str_Sql = str_Sql & ",G0E030 = " & chk_OdbcR("tb1_G0E030")
                    str_Sql = str_Sql & ",G0E031 = " & chk_OdbcR("tb1_G0E031")
                    str_Sql = str_Sql & ",G0E032 = " & chk_OdbcR("tb1_G0E032")
                    str_Sql = str_Sql & ",G0E033 = " & chk_OdbcR("tb1_G0E033")
                    str_Sql = str_Sql & ",G0E034 = " & chk_OdbcR("tb1_G0E034")
                    str_Sql = str_Sql & ",G0E035 = " & chk_OdbcR("tb1_G0E035")
                    str_Sql = str_Sql & ",G0E036 = " & chk_OdbcR("tb1_G0E036")
                    str_Sql = str_Sql & ",G0E037 = " & chk_OdbcR("tb1_G0E037")
                    str_Sql = str_Sql & ",G0E038 = " & chk_OdbcR("tb1_G0E038")
                    str_Sql = str_Sql & ",G0E039 = " & chk_OdbcR("tb1_G0E039")
                    str_Sql = str_Sql & ",G0E040 = " & chk_OdbcR("tb1_G0E040")
                    str_Sql = str_Sql & ",G0E041 = " & chk_OdbcR("tb1_G0E041")
                    str_Sql = str_Sql & ",G0E042 = " & chk_OdbcR("tb1_G0E042")
                    str_Sql = str_Sql & ",G0E043 = " & chk_OdbcR("tb1_G0E043")
                    str_Sql = str_Sql & ",G0E044 = " & chk_OdbcR("tb1_G0E044")
                    str_Sql = str_Sql & ",G0E045 = " & chk_OdbcR("tb1_G0E045")
                    str_Sql = str_Sql & ",G0E046 = " & chk_OdbcR("tb1_G0E046")
                    str_Sql = str_Sql & ",G0E047 = " & chk_OdbcR("tb1_G0E047")
                    str_Sql = str_Sql & ",G0E048 = " & chk_OdbcR("tb1_G0E048")
                    str_Sql = str_Sql & ",G0E049 = " & chk_OdbcR("tb1_G0E049")
                    str_Sql = str_Sql & ",G0E050 = " & chk_OdbcR("tb1_G0E050")
                    str_Sql = str_Sql & ",G0E051 = " & chk_OdbcR("tb1_G0E051")
                    str_Sql = str_Sql & ",G0E052 = " & chk_OdbcR("tb1_G0E052")
                    str_Sql = str_Sql & ",G0E054 = " & chk_OdbcR("tb1_G0E054")
                    str_Sql = str_Sql & ",G0E055 = " & chk_OdbcR("tb1_G0E055")
                    str_Sql = str_Sql & ",G0E056 = " & chk_OdbcR("tb1_G0E056")
                    str_Sql = str_Sql & ",G0E057 = " & chk_OdbcR("tb1_G0E057")
                    str_Sql = str_Sql & ",G0E058 = " & chk_OdbcR("tb1_G0E058")
                    str_Sql = str_Sql & ",G0E060 = " & chk_OdbcR("tb1_G0E060")
                    str_Sql = str_Sql & ",G0E061 = " & chk_OdbcR("tb1_G0E061")
                    str_Sql = str_Sql & ",G0E062 = " & chk_OdbcR("tb1_G0E062")
                    str_Sql = str_Sql & ",G0E063 = " & chk_OdbcR("tb1_G0E063")
                    str_Sql = str_Sql & ",G0E064 = " & chk_OdbcR("tb1_G0E064")
                    str_Sql = str_Sql & ",G0E066 = " & chk_OdbcR("tb1_G0E066")
                    str_Sql = str_Sql & ",G0E067 = " & chk_OdbcR("tb1_G0E067")
                    str_Sql = str_Sql & ",G0E068 = " & chk_OdbcR("tb1_G0E068")
                    str_Sql = str_Sql & ",G0E069 = " & chk_OdbcR("tb1_G0E069")
                    str_Sql = str_Sql & ",G0E070 = " & chk_OdbcR("tb1_G0E070")
                    str_Sql = str_Sql & ",G0E071 = " & chk_OdbcR("tb1_G0E071")
                    str_Sql = str_Sql & ",G0E072 = " & chk_OdbcR("tb1_G0E072")
                    str_Sql = str_Sql & ",G0E073 = " & chk_OdbcR("tb1_G0E073")
                    str_Sql = str_Sql & ",G0E074 = " & chk_OdbcR("tb1_G0E074")
                    str_Sql = str_Sql & ",G0E075 = " & chk_OdbcR("tb1_G0E075")
                    str_Sql = str_Sql & ",G0E076 = " & chk_OdbcR("tb1_G0E076")
                    str_Sql = str_Sql & ",G0E077 = " & chk_OdbcR("tb1_G0E077")
                    str_Sql = str_Sql & ",G0E078 = " & chk_OdbcR("tb1_G0E078")
                    str_Sql = str_Sql & ",G0E079 = " & chk_OdbcR("tb1_G0E079")
                    str_Sql = str_Sql & ",G0E080 = " & chk_OdbcR("tb1_G0E080")
                    str_Sql = str_Sql & ",G0E081 = " & chk_OdbcR("tb1_G0E081")
                    str_Sql = str_Sql & ",G0E082 = " & chk_OdbcR("tb1_G0E082")
                    str_Sql = str_Sql & ",G0E083 = " & chk_OdbcR("tb1_G0E083")
                    str_Sql = str_Sql & ",G0E084 = " & chk_OdbcR("tb1_G0E084")
                    str_Sql = str_Sql & ",G0E085 = " & chk_OdbcR("tb1_G0E085")
                    str_Sql = str_Sql & ",G0E086 = " & chk_OdbcR("tb1_G0E086")
                    str_Sql = str_Sql & ",G0E087 = " & chk_OdbcR("tb1_G0E087")
                    str_Sql = str_Sql & ",G0E088 = " & chk_OdbcR("tb1_G0E088")
                    str_Sql = str_Sql & ",G0E089 = " & chk_OdbcR("tb1_G0E089")
                    str_Sql = str_Sql & ",G0E090 = " & chk_OdbcR("tb1_G0E090")
                    str_Sql = str_Sql & ",G0E135 = " & chk_OdbcR("tb1_G0E135")
                    str_Sql = str_Sql & ",G0E136 = " & chk_OdbcR("tb1_G0E136")
                    str_Sql = str_Sql & ",G0E137 = " & chk_OdbcR("tb1_G0E137")
                    str_Sql = str_Sql & ",G0E138 = " & chk_OdbcR("tb1_G0E138")
                    str_Sql = str_Sql & ",G0E139 = " & chk_OdbcR("tb1_G0E139")
                    str_Sql = str_Sql & ",G0E140 = " & chk_OdbcR("tb1_G0E140")
                    str_Sql = str_Sql & ",G0E141 = " & chk_OdbcR("tb1_G0E141")
                    str_Sql = str_Sql & ",G0E142 = " & chk_OdbcR("tb1_G0E142")
                    str_Sql = str_Sql & ",G0E143 = " & chk_OdbcR("tb1_G0E143")
                    str_Sql = str_Sql & ",G0E144 = " & chk_OdbcR("tb1_G0E144")
                    str_Sql = str_Sql & ",G0E147 = " & chk_OdbcR("tb1_G0E147")
                    str_Sql = str_Sql & ",G0E148 = " & chk_OdbcR("tb1_G0E148")
                    str_Sql = str_Sql & ",G0E149 = " & chk_OdbcR("tb1_G0E149")
                    str_Sql = str_Sql & ",G0E150 = " & chk_OdbcR("tb1_G0E150")
                    str_Sql = str_Sql & ",G0E150_A = " & chk_OdbcR("tb1_G0E150_A")
                    str_Sql = str_Sql & ",G0E151 = " & chk_OdbcR("tb1_G0E151")
                    str_Sql = str_Sql & ",G0E152 = " & chk_OdbcR("tb1_G0E152")
                    str_Sql = str_Sql & ",G0E153 = " & chk_OdbcR("tb1_G0E153")
                    str_Sql = str_Sql & ",G0E154 = " & chk_OdbcR("tb1_G0E154")
                    str_Sql = str_Sql & ",G0E155 = " & chk_OdbcR("tb1_G0E155")
                    str_Sql = str_Sql & ",G0E156 = " & chk_OdbcR("tb1_G0E156")
                    str_Sql = str_Sql & ",G0E157 = " & chk_OdbcR("tb1_G0E157")
                    str_Sql = str_Sql & ",G0E160 = " & chk_OdbcR("tb1_G0E160")
                    str_Sql = str_Sql & ",G0E161 = " & chk_OdbcR("tb1_G0E161")
                    str_Sql = str_Sql & ",G0E162 = " & chk_OdbcR("tb1_G0E162")
                    str_Sql = str_Sql & ",G0E163 = " & chk_OdbcR("tb1_G0E163")
                    str_Sql = str_Sql & ",G0E164 = " & chk_OdbcR("tb1_G0E164")
                    str_Sql = str_Sql & ",G0E165 = " & chk_OdbcR("tb1_G0E165")
                    str_Sql = str_Sql & ",G0E166 = " & chk_OdbcR("tb1_G0E166")
                    str_Sql = str_Sql & ",G0E167 = " & chk_OdbcR("tb1_G0E167")
                    str_Sql = str_Sql & ",G0E177 = " & chk_OdbcR("tb1_G0E177")
                    str_Sql = str_Sql & ",G0E178 = " & chk_OdbcR("tb1_G0E178")
                    str_Sql = str_Sql & ",G0E179 = " & chk_OdbcR("tb1_G0E179")
                    str_Sql = str_Sql & ",G0E180 = " & chk_OdbcR("tb1_G0E180")
                    str_Sql = str_Sql & ",G0E181 = " & chk_OdbcR("tb1_G0E181")
                    str_Sql = str_Sql & ",G0E182 = " & chk_OdbcR("tb1_G0E182")
                    str_Sql = str_Sql & ",G0E183 = " & chk_OdbcR("tb1_G0E183")
                    str_Sql = str_Sql & ",G0E184 = " & chk_OdbcR("tb1_G0E184")

                    ' Ratio is G0E049 / (G0E048 − G0E137) × 100, or 0 when the denominator is 0.
                    ' The String.Format and CDbl pass the value through two decimals only for the
                    ' > 999.99 test. The value kept is the unformatted ratio or 999.99, which then
                    ' goes to cm.Round with 2 and 0. Example: G0E048 = 500, G0E137 = 100, G0E049 =
                    ' 50 gives 50 / 400 × 100 = 12.5. With a denominator of 1 and G0E049 = 20 it
                    ' gives 2000, which becomes 999.99. IIf evaluates all three of its arguments,
                    ' so the divisions run even when 0 is chosen.
                    rituval(0) = cm.Round(IIf(Val(chk_OdbcR("tb1_G0E048")) - Val(chk_OdbcR("tb1_G0E137")) = 0, 0, _
                            IIf(CDbl(String.Format("{0:000000000000.00}", (chk_OdbcR("tb1_G0E049") / (Val(chk_OdbcR("tb1_G0E048")) - Val(chk_OdbcR("tb1_G0E137")))) * 100)) > 999.99, _
                                                          999.99, (chk_OdbcR("tb1_G0E049") / (Val(chk_OdbcR("tb1_G0E048")) - Val(chk_OdbcR("tb1_G0E137")))) * 100)), 2, 0)

                    ' Same formula for RITU02, using G0E055 over G0E054 minus G0E138.
                    rituval(1) = cm.Round(IIf(Val(chk_OdbcR("tb1_G0E054")) - Val(chk_OdbcR("tb1_G0E138")) = 0, 0, _
                            IIf(CDbl(String.Format("{0:000000000000.00}", (chk_OdbcR("tb1_G0E055") / (Val(chk_OdbcR("tb1_G0E054")) - Val(chk_OdbcR("tb1_G0E138")))) * 100)) > 999.99, _
                                                          999.99, (chk_OdbcR("tb1_G0E055") / (Val(chk_OdbcR("tb1_G0E054")) - Val(chk_OdbcR("tb1_G0E138")))) * 100)), 2, 0)


                    ' Same formula for RITU03, using G0E061 over G0E060 minus G0E139.
                    rituval(2) = cm.Round(IIf(Val(chk_OdbcR("tb1_G0E060")) - Val(chk_OdbcR("tb1_G0E139")) = 0, 0, _
                           IIf(CDbl(String.Format("{0:000000000000.00}", (chk_OdbcR("tb1_G0E061") / (Val(chk_OdbcR("tb1_G0E060")) - Val(chk_OdbcR("tb1_G0E139")))) * 100)) > 999.99, _
                                                         999.99, (chk_OdbcR("tb1_G0E061") / (Val(chk_OdbcR("tb1_G0E060")) - Val(chk_OdbcR("tb1_G0E139")))) * 100)), 2, 0)

                    ' Second cap, this time on the absolute value. The first cap only catches
                    ' large positive ratios, so a result such as −2000 passes it and is written
                    ' here as 999.99. Values within ±999.99 keep their sign and are written
                    ' through Decimal.ToString.
                    str_Sql = str_Sql & ",RITU01 = " & IIf(Convert.ToDouble(Math.Abs(rituval(0))) > 999.99, "999.99", rituval(0).ToString)
                    str_Sql = str_Sql & ",RITU02 = " & IIf(Convert.ToDouble(Math.Abs(rituval(1))) > 999.99, "999.99", rituval(1).ToString)
                    str_Sql = str_Sql & ",RITU03 = " & IIf(Convert.ToDouble(Math.Abs(rituval(2))) > 999.99, "999.99", rituval(2).ToString)
                    ' The WHERE clause goes last. Without it, the UPDATE would set every row of
                    ' GETUE0.
                    str_Sql = str_Sql & whr
                    '起削テーブルの更新処理実行
                    db.ExecuteSql(str_Sql, -1)
                Loop
            End If
            'ｺﾐｯﾄ
            db.CommitTransaction()
            ' Set only after the commit, so True means all updates were committed.
            bl_return = True
        Catch ex As Exception
            ' The rollback depends on ConFlg, which this function neither sets nor clears.
            If ConFlg Then
                'ﾛｰﾙﾊﾞｯｸ
                db.RollbackTransaction()
            End If
            ' Rethrown with the function name as a prefix, keeping the original as the inner
            ' exception.
            Throw New Exception("合_GE合 " & ex.Message, ex)
        Finally
            '抽出テーブルクローズ
            If chk_OdbcR IsNot Nothing Then
                ' Runs on both success and failure. The reader is still open at the commit and is
                ' closed here afterwards.
                chk_OdbcR.Dispose()
            End If
        End Try

        ' Reached only on success, so this always returns True.
        Return bl_return
    End Function

End Class
