' Builds the data queries for two print reports and hands each, with its report name, to
' PrintExec. Each function assembles one SQL select over a yearly table, filtered by the global
' year, the prefecture code and a fixed HCD of 999. It joins insurer, prefecture and era masters,
' and adds literal columns computed in VB: year labels from cm.GetWareki and a start month, stuki.
' The two functions differ only in the source table and the report name they pass on. Both read
' the globals gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ directly, so these must be set before
' either function is called.
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Imports System.Data.SqlClient

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns True only when PrintExec reports success for report J07013公印 with the query built
    ''' here. A False from PrintExec leaves the result False, and any exception is rethrown with the
    ''' report name prefixed.
    ''' </summary>
    Public Function J07013公印_Print() As Boolean

        ' The function-name variable is the return value, so starting it at False makes every path
        ' that misses the PrintExec success branch return False.
        J07013公印_Print = False

        Dim SQLtxt As String = ""

        SQLtxt = "select "

        ' Each tb1 column gets a tb1_ alias so it cannot clash with the hm1_, tm1_ and gm columns
        ' added later; hm1.TNM and tm1.TNM, for instance, would otherwise both come back as TNM.
        SQLtxt = SQLtxt & " tb1.NENDO as tb1_NENDO"
        SQLtxt = SQLtxt & ",tb1.TCD as tb1_TCD"
        SQLtxt = SQLtxt & ",tb1.J0011 as tb1_J0011"
        SQLtxt = SQLtxt & ",tb1.J0012 as tb1_J0012"
        SQLtxt = SQLtxt & ",tb1.J0013 as tb1_J0013"
        SQLtxt = SQLtxt & ",tb1.J0015 as tb1_J0015"
        SQLtxt = SQLtxt & ",tb1.J0016 as tb1_J0016"
        SQLtxt = SQLtxt & ",tb1.J0017 as tb1_J0017"
        SQLtxt = SQLtxt & ",tb1.J0018 as tb1_J0018"
        SQLtxt = SQLtxt & ",tb1.J0019 as tb1_J0019"
        SQLtxt = SQLtxt & ",tb1.J0021 as tb1_J0021"
        SQLtxt = SQLtxt & ",tb1.J0022 as tb1_J0022"
        SQLtxt = SQLtxt & ",tb1.J0023 as tb1_J0023"
        SQLtxt = SQLtxt & ",tb1.J0025 as tb1_J0025"
        SQLtxt = SQLtxt & ",tb1.J0026 as tb1_J0026"
        SQLtxt = SQLtxt & ",tb1.J0027 as tb1_J0027"
        SQLtxt = SQLtxt & ",tb1.J0028 as tb1_J0028"
        SQLtxt = SQLtxt & ",tb1.J0029 as tb1_J0029"
        SQLtxt = SQLtxt & ",tb1.J0031 as tb1_J0031"
        SQLtxt = SQLtxt & ",tb1.J0032 as tb1_J0032"
        SQLtxt = SQLtxt & ",tb1.J0033 as tb1_J0033"
        SQLtxt = SQLtxt & ",tb1.J0035 as tb1_J0035"
        SQLtxt = SQLtxt & ",tb1.J0036 as tb1_J0036"
        SQLtxt = SQLtxt & ",tb1.J0037 as tb1_J0037"
        SQLtxt = SQLtxt & ",tb1.J0038 as tb1_J0038"
        SQLtxt = SQLtxt & ",tb1.J0039 as tb1_J0039"
        SQLtxt = SQLtxt & ",tb1.J0041 as tb1_J0041"
        SQLtxt = SQLtxt & ",tb1.J0042 as tb1_J0042"
        SQLtxt = SQLtxt & ",tb1.J0043 as tb1_J0043"
        SQLtxt = SQLtxt & ",tb1.J0045 as tb1_J0045"
        SQLtxt = SQLtxt & ",tb1.J0046 as tb1_J0046"
        SQLtxt = SQLtxt & ",tb1.J0047 as tb1_J0047"
        SQLtxt = SQLtxt & ",tb1.J0048 as tb1_J0048"
        SQLtxt = SQLtxt & ",tb1.J0049 as tb1_J0049"
        SQLtxt = SQLtxt & ",tb1.J0051 as tb1_J0051"
        SQLtxt = SQLtxt & ",tb1.J0052 as tb1_J0052"
        SQLtxt = SQLtxt & ",tb1.J0053 as tb1_J0053"
        SQLtxt = SQLtxt & ",tb1.J0055 as tb1_J0055"
        SQLtxt = SQLtxt & ",tb1.J0056 as tb1_J0056"
        SQLtxt = SQLtxt & ",tb1.J0057 as tb1_J0057"
        SQLtxt = SQLtxt & ",tb1.J0058 as tb1_J0058"
        SQLtxt = SQLtxt & ",tb1.J0059 as tb1_J0059"
        SQLtxt = SQLtxt & ",tb1.J0061 as tb1_J0061"
        SQLtxt = SQLtxt & ",tb1.J0062 as tb1_J0062"
        SQLtxt = SQLtxt & ",tb1.J0071 as tb1_J0071"
        SQLtxt = SQLtxt & ",tb1.J0072 as tb1_J0072"
        SQLtxt = SQLtxt & ",tb1.J0073 as tb1_J0073"
        SQLtxt = SQLtxt & ",tb1.J0075 as tb1_J0075"
        SQLtxt = SQLtxt & ",tb1.J0076 as tb1_J0076"

        SQLtxt = SQLtxt & ",tb1.J0078 as tb1_J0078"
        SQLtxt = SQLtxt & ",tb1.J0079 as tb1_J0079"

        SQLtxt = SQLtxt & ",tb1.J0081 as tb1_J0081"
        SQLtxt = SQLtxt & ",tb1.J0082 as tb1_J0082"
        SQLtxt = SQLtxt & ",tb1.J0083 as tb1_J0083"
        SQLtxt = SQLtxt & ",tb1.J0085 as tb1_J0085"
        SQLtxt = SQLtxt & ",tb1.J0086 as tb1_J0086"

        SQLtxt = SQLtxt & ",tb1.J0088 as tb1_J0088"
        SQLtxt = SQLtxt & ",tb1.J0089 as tb1_J0089"

        SQLtxt = SQLtxt & ",tb1.J0091 as tb1_J0091"
        SQLtxt = SQLtxt & ",tb1.J0092 as tb1_J0092"
        SQLtxt = SQLtxt & ",tb1.J0093 as tb1_J0093"
        SQLtxt = SQLtxt & ",tb1.J0095 as tb1_J0095"
        SQLtxt = SQLtxt & ",tb1.J0096 as tb1_J0096"

        SQLtxt = SQLtxt & ",tb1.J0098 as tb1_J0098"
        SQLtxt = SQLtxt & ",tb1.J0099 as tb1_J0099"

        SQLtxt = SQLtxt & ",tb1.J0101 as tb1_J0101"
        SQLtxt = SQLtxt & ",tb1.J0102 as tb1_J0102"
        SQLtxt = SQLtxt & ",tb1.J0103 as tb1_J0103"
        SQLtxt = SQLtxt & ",tb1.J0105 as tb1_J0105"
        SQLtxt = SQLtxt & ",tb1.J0106 as tb1_J0106"

        SQLtxt = SQLtxt & ",tb1.J0108 as tb1_J0108"
        SQLtxt = SQLtxt & ",tb1.J0109 as tb1_J0109"

        SQLtxt = SQLtxt & ",tb1.J0111 as tb1_J0111"
        SQLtxt = SQLtxt & ",tb1.J0112 as tb1_J0112"
        SQLtxt = SQLtxt & ",tb1.J0113 as tb1_J0113"
        SQLtxt = SQLtxt & ",tb1.J0115 as tb1_J0115"
        SQLtxt = SQLtxt & ",tb1.J0116 as tb1_J0116"

        SQLtxt = SQLtxt & ",tb1.J0118 as tb1_J0118"
        SQLtxt = SQLtxt & ",tb1.J0119 as tb1_J0119"

        SQLtxt = SQLtxt & ",tb1.J0121 as tb1_J0121"
        SQLtxt = SQLtxt & ",tb1.J0122 as tb1_J0122"


        SQLtxt = SQLtxt & ",tb1.J0131 as tb1_J0131"
        SQLtxt = SQLtxt & ",tb1.J0132 as tb1_J0132"
        SQLtxt = SQLtxt & ",tb1.J0133 as tb1_J0133"
        SQLtxt = SQLtxt & ",tb1.J0135 as tb1_J0135"
        SQLtxt = SQLtxt & ",tb1.J0136 as tb1_J0136"

        SQLtxt = SQLtxt & ",tb1.J0137 as tb1_J0137"
        SQLtxt = SQLtxt & ",tb1.J0138 as tb1_J0138"
        SQLtxt = SQLtxt & ",tb1.J0139 as tb1_J0139"

        SQLtxt = SQLtxt & ",tb1.J0141 as tb1_J0141"
        SQLtxt = SQLtxt & ",tb1.J0142 as tb1_J0142"
        SQLtxt = SQLtxt & ",tb1.J0143 as tb1_J0143"

        SQLtxt = SQLtxt & ",tb1.J0145 as tb1_J0145"
        SQLtxt = SQLtxt & ",tb1.J0146 as tb1_J0146"
        SQLtxt = SQLtxt & ",tb1.J0147 as tb1_J0147"

        SQLtxt = SQLtxt & ",tb1.J0148 as tb1_J0148"
        SQLtxt = SQLtxt & ",tb1.J0149 as tb1_J0149"

        SQLtxt = SQLtxt & ",tb1.J0151 as tb1_J0151"
        SQLtxt = SQLtxt & ",tb1.J0152 as tb1_J0152"

        SQLtxt = SQLtxt & ",tb1.J0161 as tb1_J0161"
        SQLtxt = SQLtxt & ",tb1.J0162 as tb1_J0162"
        SQLtxt = SQLtxt & ",tb1.J0163 as tb1_J0163"
        SQLtxt = SQLtxt & ",tb1.J0165 as tb1_J0165"
        SQLtxt = SQLtxt & ",tb1.J0166 as tb1_J0166"
        SQLtxt = SQLtxt & ",tb1.J0167 as tb1_J0167"
        SQLtxt = SQLtxt & ",tb1.J0168 as tb1_J0168"
        SQLtxt = SQLtxt & ",tb1.J0169 as tb1_J0169"

        SQLtxt = SQLtxt & ",tb1.J0171 as tb1_J0171"
        SQLtxt = SQLtxt & ",tb1.J0172 as tb1_J0172"
        SQLtxt = SQLtxt & ",tb1.J0173 as tb1_J0173"
        SQLtxt = SQLtxt & ",tb1.J0175 as tb1_J0175"
        SQLtxt = SQLtxt & ",tb1.J0176 as tb1_J0176"
        SQLtxt = SQLtxt & ",tb1.J0177 as tb1_J0177"
        SQLtxt = SQLtxt & ",tb1.J0178 as tb1_J0178"
        SQLtxt = SQLtxt & ",tb1.J0179 as tb1_J0179"

        SQLtxt = SQLtxt & ",tb1.J0181 as tb1_J0181"
        SQLtxt = SQLtxt & ",tb1.J0182 as tb1_J0182"

        SQLtxt = SQLtxt & ",tb1.J0191 as tb1_J0191"
        SQLtxt = SQLtxt & ",tb1.J0192 as tb1_J0192"
        SQLtxt = SQLtxt & ",tb1.J0193 as tb1_J0193"

        SQLtxt = SQLtxt & ",tb1.J0001 as tb1_J0001"
        '20160229 和暦変換追加
        SQLtxt = SQLtxt & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        ' Each Wareki column is a string literal computed in VB, not in SQL, so every returned row
        ' carries the same eleven labels. They are cm.GetWareki results for gﾈﾝﾄﾞ shifted by 0 to
        ' +5 years here and -1 to -5 below, with spaces stripped.
        SQLtxt = SQLtxt & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        SQLtxt = SQLtxt & ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        SQLtxt = SQLtxt & ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        SQLtxt = SQLtxt & ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        SQLtxt = SQLtxt & ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"

        ' Negative offsets use the 0N suffix, so Wareki01 is one year before gﾈﾝﾄﾞ and Wareki05 is
        ' five years before.
        SQLtxt = SQLtxt & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        SQLtxt = SQLtxt & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        SQLtxt = SQLtxt & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        SQLtxt = SQLtxt & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        SQLtxt = SQLtxt & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        SQLtxt = SQLtxt & ", hm1.TNM as hm1_TNM"
        SQLtxt = SQLtxt & ", hm1.HNM as hm1_HNM"

        SQLtxt = SQLtxt & ", tm1.TNM as tm1_TNM"

        ' Prefers the insurer's oldhcd when it is greater than zero, otherwise its hcd. 'FM000'
        ' pads to three digits with no leading blank, so oldhcd 42 gives "042", and oldhcd 0 with
        ' hcd 999 gives "999". A null oldhcd fails the > 0 test and also falls back to hcd.
        SQLtxt = SQLtxt & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        ' gm1, gm2 and gm3 carry the era row whose range contains gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and stuki
        ' respectively, matched in the joins further down.
        SQLtxt = SQLtxt & ", gm1.GENGO as gm1_GENGO"
        SQLtxt = SQLtxt & ", gm1.SDATE as gm1_SDATE"
        SQLtxt = SQLtxt & ", gm2.GENGO as gm2_GENGO"
        SQLtxt = SQLtxt & ", gm2.SDATE as gm2_SDATE"
        SQLtxt = SQLtxt & ", gm3.GENGO as gm3_GENGO"
        SQLtxt = SQLtxt & ", gm3.SDATE as gm3_SDATE"

        ' stuki goes back three months from gﾈﾝｹﾞﾂ when gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 0, 999 or within 1..299,
        ' and two months otherwise. And binds tighter than Or, so the test reads (>=1 And <=299)
        ' Or =0 Or =999. For example, if gﾈﾝｹﾞﾂ falls in April, 150 gives January and 300 gives
        ' February. IIf evaluates both DateAdd calls and returns Object, which is converted back
        ' to Date.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' Unlike the join conditions, this literal uses VB's default Date-to-String conversion, so
        ' its text follows the current culture's date format.
        SQLtxt = SQLtxt & ",'" & stuki & "' as stuki"

        ' Every join below is a left join, so a tb1 row still appears, with nulls in the hm1_,
        ' tm1_ or gm columns, when no master row matches.
        SQLtxt = SQLtxt & " from JISY092公 as tb1"
        ' hm1 matches on both prefecture and insurer code, so together with the HCD = 999 filter
        ' it resolves the master entry for code 999 in that prefecture.
        SQLtxt = SQLtxt & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        ' tm1 joins on prefecture code alone and supplies the prefecture name as tm1_TNM,
        ' alongside the insurer's own hm1_TNM.
        SQLtxt = SQLtxt & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"


        ' Era ranges are matched by comparing yyyyMMdd text with SDATE and EDATE. That text sorts
        ' in date order, so this acts as a date-range check when the columns hold the same
        ' eight-digit form. A date inside two overlapping ranges would join both rows and
        ' duplicate the tb1 row.
        SQLtxt = SQLtxt & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        SQLtxt = SQLtxt & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        SQLtxt = SQLtxt & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' NENDO is compared with gﾈﾝﾄﾞ in its default string form rather than the yyyyMMdd form
        ' used for GENGO, and TCD is inserted unquoted as a number. HCD is fixed at 999 whatever
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ holds; that global only affects stuki.
        SQLtxt = SQLtxt & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" & " " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and  tb1.HCD = 999"
        ' Because the filter pins HCD to 999, every matching row shares one hcd, and their
        ' relative order is left to the database.
        SQLtxt = SQLtxt & " ORDER BY tb1.hcd "

        SQLtxt = SQLtxt & ";"

        Try
            ' PrintExec receives the report name and the finished SQL; only a True result from it
            ' turns this function's result True.
            If (PrintExec("J07013公印", SQLtxt)) Then
                J07013公印_Print = True
            End If
        Catch ex As Exception
            ' The report name is prepended to the message with no separator, and the original
            ' exception is kept as InnerException, so callers can tell which report failed.
            Throw New Exception("J07013公印" & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Uses the same query shape, literal columns, joins and filters as J07013公印_Print, but reads
    ''' JISY082公 and passes report name J07015公印 to PrintExec. The shared parts are copies, so the
    ''' two reports stay aligned only if both functions are edited together.
    ''' </summary>
    Public Function J07015公印_Print() As Boolean

        ' Stays False unless PrintExec returns True below.
        J07015公印_Print = False

        Dim SQLtxt As String = ""

        SQLtxt = "select "

        ' The column list matches the other function alias for alias, including the gaps in the J
        ' numbering such as J0014 and J0077.
        SQLtxt = SQLtxt & " tb1.NENDO as tb1_NENDO"
        SQLtxt = SQLtxt & ",tb1.TCD as tb1_TCD"
        SQLtxt = SQLtxt & ",tb1.J0011 as tb1_J0011"
        SQLtxt = SQLtxt & ",tb1.J0012 as tb1_J0012"
        SQLtxt = SQLtxt & ",tb1.J0013 as tb1_J0013"
        SQLtxt = SQLtxt & ",tb1.J0015 as tb1_J0015"
        SQLtxt = SQLtxt & ",tb1.J0016 as tb1_J0016"
        SQLtxt = SQLtxt & ",tb1.J0017 as tb1_J0017"
        SQLtxt = SQLtxt & ",tb1.J0018 as tb1_J0018"
        SQLtxt = SQLtxt & ",tb1.J0019 as tb1_J0019"
        SQLtxt = SQLtxt & ",tb1.J0021 as tb1_J0021"
        SQLtxt = SQLtxt & ",tb1.J0022 as tb1_J0022"
        SQLtxt = SQLtxt & ",tb1.J0023 as tb1_J0023"
        SQLtxt = SQLtxt & ",tb1.J0025 as tb1_J0025"
        SQLtxt = SQLtxt & ",tb1.J0026 as tb1_J0026"
        SQLtxt = SQLtxt & ",tb1.J0027 as tb1_J0027"
        SQLtxt = SQLtxt & ",tb1.J0028 as tb1_J0028"
        SQLtxt = SQLtxt & ",tb1.J0029 as tb1_J0029"
        SQLtxt = SQLtxt & ",tb1.J0031 as tb1_J0031"
        SQLtxt = SQLtxt & ",tb1.J0032 as tb1_J0032"
        SQLtxt = SQLtxt & ",tb1.J0033 as tb1_J0033"
        SQLtxt = SQLtxt & ",tb1.J0035 as tb1_J0035"
        SQLtxt = SQLtxt & ",tb1.J0036 as tb1_J0036"
        SQLtxt = SQLtxt & ",tb1.J0037 as tb1_J0037"
        SQLtxt = SQLtxt & ",tb1.J0038 as tb1_J0038"
        SQLtxt = SQLtxt & ",tb1.J0039 as tb1_J0039"
        SQLtxt = SQLtxt & ",tb1.J0041 as tb1_J0041"
        SQLtxt = SQLtxt & ",tb1.J0042 as tb1_J0042"
        SQLtxt = SQLtxt & ",tb1.J0043 as tb1_J0043"
        SQLtxt = SQLtxt & ",tb1.J0045 as tb1_J0045"
        SQLtxt = SQLtxt & ",tb1.J0046 as tb1_J0046"
        SQLtxt = SQLtxt & ",tb1.J0047 as tb1_J0047"
        SQLtxt = SQLtxt & ",tb1.J0048 as tb1_J0048"
        SQLtxt = SQLtxt & ",tb1.J0049 as tb1_J0049"
        SQLtxt = SQLtxt & ",tb1.J0051 as tb1_J0051"
        SQLtxt = SQLtxt & ",tb1.J0052 as tb1_J0052"
        SQLtxt = SQLtxt & ",tb1.J0053 as tb1_J0053"
        SQLtxt = SQLtxt & ",tb1.J0055 as tb1_J0055"
        SQLtxt = SQLtxt & ",tb1.J0056 as tb1_J0056"
        SQLtxt = SQLtxt & ",tb1.J0057 as tb1_J0057"
        SQLtxt = SQLtxt & ",tb1.J0058 as tb1_J0058"
        SQLtxt = SQLtxt & ",tb1.J0059 as tb1_J0059"
        SQLtxt = SQLtxt & ",tb1.J0061 as tb1_J0061"
        SQLtxt = SQLtxt & ",tb1.J0062 as tb1_J0062"
        SQLtxt = SQLtxt & ",tb1.J0071 as tb1_J0071"
        SQLtxt = SQLtxt & ",tb1.J0072 as tb1_J0072"
        SQLtxt = SQLtxt & ",tb1.J0073 as tb1_J0073"
        SQLtxt = SQLtxt & ",tb1.J0075 as tb1_J0075"
        SQLtxt = SQLtxt & ",tb1.J0076 as tb1_J0076"

        SQLtxt = SQLtxt & ",tb1.J0078 as tb1_J0078"
        SQLtxt = SQLtxt & ",tb1.J0079 as tb1_J0079"

        SQLtxt = SQLtxt & ",tb1.J0081 as tb1_J0081"
        SQLtxt = SQLtxt & ",tb1.J0082 as tb1_J0082"
        SQLtxt = SQLtxt & ",tb1.J0083 as tb1_J0083"
        SQLtxt = SQLtxt & ",tb1.J0085 as tb1_J0085"
        SQLtxt = SQLtxt & ",tb1.J0086 as tb1_J0086"

        SQLtxt = SQLtxt & ",tb1.J0088 as tb1_J0088"
        SQLtxt = SQLtxt & ",tb1.J0089 as tb1_J0089"

        SQLtxt = SQLtxt & ",tb1.J0091 as tb1_J0091"
        SQLtxt = SQLtxt & ",tb1.J0092 as tb1_J0092"
        SQLtxt = SQLtxt & ",tb1.J0093 as tb1_J0093"
        SQLtxt = SQLtxt & ",tb1.J0095 as tb1_J0095"
        SQLtxt = SQLtxt & ",tb1.J0096 as tb1_J0096"

        SQLtxt = SQLtxt & ",tb1.J0098 as tb1_J0098"
        SQLtxt = SQLtxt & ",tb1.J0099 as tb1_J0099"

        SQLtxt = SQLtxt & ",tb1.J0101 as tb1_J0101"
        SQLtxt = SQLtxt & ",tb1.J0102 as tb1_J0102"
        SQLtxt = SQLtxt & ",tb1.J0103 as tb1_J0103"
        SQLtxt = SQLtxt & ",tb1.J0105 as tb1_J0105"
        SQLtxt = SQLtxt & ",tb1.J0106 as tb1_J0106"

        SQLtxt = SQLtxt & ",tb1.J0108 as tb1_J0108"
        SQLtxt = SQLtxt & ",tb1.J0109 as tb1_J0109"

        SQLtxt = SQLtxt & ",tb1.J0111 as tb1_J0111"
        SQLtxt = SQLtxt & ",tb1.J0112 as tb1_J0112"
        SQLtxt = SQLtxt & ",tb1.J0113 as tb1_J0113"
        SQLtxt = SQLtxt & ",tb1.J0115 as tb1_J0115"
        SQLtxt = SQLtxt & ",tb1.J0116 as tb1_J0116"

        SQLtxt = SQLtxt & ",tb1.J0118 as tb1_J0118"
        SQLtxt = SQLtxt & ",tb1.J0119 as tb1_J0119"

        SQLtxt = SQLtxt & ",tb1.J0121 as tb1_J0121"
        SQLtxt = SQLtxt & ",tb1.J0122 as tb1_J0122"


        SQLtxt = SQLtxt & ",tb1.J0131 as tb1_J0131"
        SQLtxt = SQLtxt & ",tb1.J0132 as tb1_J0132"
        SQLtxt = SQLtxt & ",tb1.J0133 as tb1_J0133"
        SQLtxt = SQLtxt & ",tb1.J0135 as tb1_J0135"
        SQLtxt = SQLtxt & ",tb1.J0136 as tb1_J0136"

        SQLtxt = SQLtxt & ",tb1.J0137 as tb1_J0137"
        SQLtxt = SQLtxt & ",tb1.J0138 as tb1_J0138"
        SQLtxt = SQLtxt & ",tb1.J0139 as tb1_J0139"

        SQLtxt = SQLtxt & ",tb1.J0141 as tb1_J0141"
        SQLtxt = SQLtxt & ",tb1.J0142 as tb1_J0142"
        SQLtxt = SQLtxt & ",tb1.J0143 as tb1_J0143"

        SQLtxt = SQLtxt & ",tb1.J0145 as tb1_J0145"
        SQLtxt = SQLtxt & ",tb1.J0146 as tb1_J0146"
        SQLtxt = SQLtxt & ",tb1.J0147 as tb1_J0147"

        SQLtxt = SQLtxt & ",tb1.J0148 as tb1_J0148"
        SQLtxt = SQLtxt & ",tb1.J0149 as tb1_J0149"

        SQLtxt = SQLtxt & ",tb1.J0151 as tb1_J0151"
        SQLtxt = SQLtxt & ",tb1.J0152 as tb1_J0152"

        SQLtxt = SQLtxt & ",tb1.J0161 as tb1_J0161"
        SQLtxt = SQLtxt & ",tb1.J0162 as tb1_J0162"
        SQLtxt = SQLtxt & ",tb1.J0163 as tb1_J0163"
        SQLtxt = SQLtxt & ",tb1.J0165 as tb1_J0165"
        SQLtxt = SQLtxt & ",tb1.J0166 as tb1_J0166"
        SQLtxt = SQLtxt & ",tb1.J0167 as tb1_J0167"
        SQLtxt = SQLtxt & ",tb1.J0168 as tb1_J0168"
        SQLtxt = SQLtxt & ",tb1.J0169 as tb1_J0169"

        SQLtxt = SQLtxt & ",tb1.J0171 as tb1_J0171"
        SQLtxt = SQLtxt & ",tb1.J0172 as tb1_J0172"
        SQLtxt = SQLtxt & ",tb1.J0173 as tb1_J0173"
        SQLtxt = SQLtxt & ",tb1.J0175 as tb1_J0175"
        SQLtxt = SQLtxt & ",tb1.J0176 as tb1_J0176"
        SQLtxt = SQLtxt & ",tb1.J0177 as tb1_J0177"
        SQLtxt = SQLtxt & ",tb1.J0178 as tb1_J0178"
        SQLtxt = SQLtxt & ",tb1.J0179 as tb1_J0179"

        SQLtxt = SQLtxt & ",tb1.J0181 as tb1_J0181"
        SQLtxt = SQLtxt & ",tb1.J0182 as tb1_J0182"

        SQLtxt = SQLtxt & ",tb1.J0191 as tb1_J0191"
        SQLtxt = SQLtxt & ",tb1.J0192 as tb1_J0192"
        SQLtxt = SQLtxt & ",tb1.J0193 as tb1_J0193"

        SQLtxt = SQLtxt & ",tb1.J0001 as tb1_J0001"
        '20160229 和暦変換追加
        SQLtxt = SQLtxt & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        ' The same Wareki literals as in the other function, computed afresh on each call from the
        ' current gﾈﾝﾄﾞ.
        SQLtxt = SQLtxt & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        SQLtxt = SQLtxt & ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        SQLtxt = SQLtxt & ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        SQLtxt = SQLtxt & ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        SQLtxt = SQLtxt & ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"

        SQLtxt = SQLtxt & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        SQLtxt = SQLtxt & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        SQLtxt = SQLtxt & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        SQLtxt = SQLtxt & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        SQLtxt = SQLtxt & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        SQLtxt = SQLtxt & ", hm1.TNM as hm1_TNM"
        SQLtxt = SQLtxt & ", hm1.HNM as hm1_HNM"

        SQLtxt = SQLtxt & ", tm1.TNM as tm1_TNM"

        ' Same oldhcd-over-hcd rule: oldhcd 42 gives "042", while oldhcd 0 or null with hcd 999
        ' gives "999".
        SQLtxt = SQLtxt & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        SQLtxt = SQLtxt & ", gm1.GENGO as gm1_GENGO"
        SQLtxt = SQLtxt & ", gm1.SDATE as gm1_SDATE"
        SQLtxt = SQLtxt & ", gm2.GENGO as gm2_GENGO"
        SQLtxt = SQLtxt & ", gm2.SDATE as gm2_SDATE"
        SQLtxt = SQLtxt & ", gm3.GENGO as gm3_GENGO"
        SQLtxt = SQLtxt & ", gm3.SDATE as gm3_SDATE"

        ' stuki is recomputed with the same rule from the globals, so both reports get the same
        ' start month for the same gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gﾈﾝｹﾞﾂ; for example, 999 steps back three
        ' months and 500 steps back two.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        SQLtxt = SQLtxt & ",'" & stuki & "' as stuki"

        ' JISY082公 replaces JISY092公. It must expose every J column selected above plus NENDO, TCD
        ' and HCD, or the query fails and the wrapped exception surfaces from the Catch below.
        SQLtxt = SQLtxt & " from JISY082公 as tb1"
        SQLtxt = SQLtxt & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        SQLtxt = SQLtxt & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"


        ' The three era joins reuse gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and stuki in yyyyMMdd form, exactly as in the
        ' other function.
        SQLtxt = SQLtxt & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        SQLtxt = SQLtxt & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        SQLtxt = SQLtxt & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' Filters by the same global year and prefecture with HCD fixed at 999. If no rows match,
        ' PrintExec still receives the query and gets an empty result, and what it returns then
        ' decides this function's result.
        SQLtxt = SQLtxt & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" & " " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and  tb1.HCD = 999"
        SQLtxt = SQLtxt & " ORDER BY tb1.hcd "

        SQLtxt = SQLtxt & ";"

        Try
            If (PrintExec("J07015公印", SQLtxt)) Then
                J07015公印_Print = True
            End If
        Catch ex As Exception
            ' The J07015公印 prefix distinguishes a failure here from one raised in J07013公印_Print.
            Throw New Exception("J07015公印" & ex.Message, ex)
        End Try

    End Function

End Class
