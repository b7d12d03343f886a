' Builds one SQL query for the J06031印 printout and passes it, with that name, to PrintExec, which
' runs it and produces the output. The query pairs each JISY07031 row with the JISY07032 row for
' the same NENDO, TCD, HCD and DIV. It adds insurer, prefecture, status and era lookups. Filters
' and date labels come from gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gikbn1, which are
' defined outside this method and must hold the wanted values before the call. Year labels for the
' fiscal year are computed in VB with cm.GetWareki and inlined as literal columns. Per-row dates
' are turned into era form inside SQL against the GENGO table.
Imports System.Data.OleDb
Imports System.IO.Directory
Imports System.IO.Path
Imports TALBETRA.ExcelOutP
Imports TALBETRA.ClsExcelAdapter


Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

#Region "変数定義"
#End Region

#Region "J06031印_Print"
    ''' <summary>
    ''' Returns True only when PrintExec returns True and False otherwise. Only the PrintExec call
    ''' is inside the Try. An exception there is rethrown with the report name prefixed and the
    ''' original kept as the inner exception. An exception raised while the SQL is being built, such
    ''' as from cm.GetWareki, propagates unchanged.
    ''' </summary>
    Public Function J06031印_Print() As Boolean
        ' Starts False, so any PrintExec result other than True leaves the function returning
        ' False.
        Dim blnRet As Boolean = False

        Dim strSQL As String = ""

        ' Each selected column is aliased with its source table prefix, such as tb1_ or tb2_. The
        ' result fields therefore carry names that show which table they came from.
        strSQL = "select "
        strSQL += " tb1.J0011 as tb1_J0011"
        strSQL += ",tb1.J1021 as tb1_J1021"
        strSQL += ",tb1.J1031 as tb1_J1031"
        strSQL += ",tb1.J1201 as tb1_J1201"
        strSQL += ",tb1.J1202 as tb1_J1202"
        strSQL += ",tb1.J1205 as tb1_J1205"
        strSQL += ",tb1.J1211 as tb1_J1211"
        strSQL += ",tb1.J1215 as tb1_J1215"

        strSQL += ",tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.J0012 as tb1_J0012"
        strSQL += ",tb1.J0015 as tb1_J0015"
        strSQL += ",tb1.J1207 as tb1_J1207"

        strSQL += ",tb1.J2021 as tb1_J2021"
        strSQL += ",tb1.J2031 as tb1_J2031"
        strSQL += ",tb1.J2201 as tb1_J2201"
        strSQL += ",tb1.J2202 as tb1_J2202"
        strSQL += ",tb1.J2205 as tb1_J2205"
        strSQL += ",tb1.J2211 as tb1_J2211"
        strSQL += ",tb1.J2215 as tb1_J2215"
        strSQL += ",tb1.J2207 as tb1_J2207"

        strSQL += ",tb1.J1212 as tb1_J1212"
        strSQL += ",tb1.J1217 as tb1_J1217"
        strSQL += ",tb1.J2212 as tb1_J2212"
        strSQL += ",tb1.J2217 as tb1_J2217"
        strSQL += ",tb1.J0019 as tb1_J0019"
        strSQL += ",tb1.J0020 as tb1_J0020"

        strSQL += ",tb1.J0021 as tb1_J0021"
        strSQL += ",tb1.J0024 as tb1_J0024"
        strSQL += ",tb1.J1208 as tb1_J1208"
        strSQL += ",tb1.J1218 as tb1_J1218"
        strSQL += ",tb1.J2208 as tb1_J2208"
        strSQL += ",tb1.J2218 as tb1_J2218"

        '1(1)
        strSQL += ",tb1.J104001 as tb1_J104001"
        strSQL += ",tb1.J104002 as tb1_J104002"
        strSQL += ",tb1.J104003 as tb1_J104003"
        strSQL += ",tb1.J104004 as tb1_J104004"
        strSQL += ",tb1.J104005 as tb1_J104005"
        strSQL += ",tb1.J104006 as tb1_J104006"
        strSQL += ",tb1.J104007 as tb1_J104007"
        strSQL += ",tb1.J104008 as tb1_J104008"
        strSQL += ",tb1.J104009 as tb1_J104009"

        ' The tb1 blocks come in groups of nine columns with suffixes 01 to 09. There are six
        ' J104xx groups (040, 041, 042, 044, 045, 047), the same six for J204xx, and a J104801–09
        ' and J204801–09 pair further down.
        strSQL += ",tb1.J104101 as tb1_J104101"
        strSQL += ",tb1.J104102 as tb1_J104102"
        strSQL += ",tb1.J104103 as tb1_J104103"
        strSQL += ",tb1.J104104 as tb1_J104104"
        strSQL += ",tb1.J104105 as tb1_J104105"
        strSQL += ",tb1.J104106 as tb1_J104106"
        strSQL += ",tb1.J104107 as tb1_J104107"
        strSQL += ",tb1.J104108 as tb1_J104108"
        strSQL += ",tb1.J104109 as tb1_J104109"

        strSQL += ",tb1.J104201 as tb1_J104201"
        strSQL += ",tb1.J104202 as tb1_J104202"
        strSQL += ",tb1.J104203 as tb1_J104203"
        strSQL += ",tb1.J104204 as tb1_J104204"
        strSQL += ",tb1.J104205 as tb1_J104205"
        strSQL += ",tb1.J104206 as tb1_J104206"
        strSQL += ",tb1.J104207 as tb1_J104207"
        strSQL += ",tb1.J104208 as tb1_J104208"
        strSQL += ",tb1.J104209 as tb1_J104209"

        strSQL += ",tb1.J104401 as tb1_J104401"
        strSQL += ",tb1.J104402 as tb1_J104402"
        strSQL += ",tb1.J104403 as tb1_J104403"
        strSQL += ",tb1.J104404 as tb1_J104404"
        strSQL += ",tb1.J104405 as tb1_J104405"
        strSQL += ",tb1.J104406 as tb1_J104406"
        strSQL += ",tb1.J104407 as tb1_J104407"
        strSQL += ",tb1.J104408 as tb1_J104408"
        strSQL += ",tb1.J104409 as tb1_J104409"

        strSQL += ",tb1.J104501 as tb1_J104501"
        strSQL += ",tb1.J104502 as tb1_J104502"
        strSQL += ",tb1.J104503 as tb1_J104503"
        strSQL += ",tb1.J104504 as tb1_J104504"
        strSQL += ",tb1.J104505 as tb1_J104505"
        strSQL += ",tb1.J104506 as tb1_J104506"
        strSQL += ",tb1.J104507 as tb1_J104507"
        strSQL += ",tb1.J104508 as tb1_J104508"
        strSQL += ",tb1.J104509 as tb1_J104509"

        strSQL += ",tb1.J104701 as tb1_J104701"
        strSQL += ",tb1.J104702 as tb1_J104702"
        strSQL += ",tb1.J104703 as tb1_J104703"
        strSQL += ",tb1.J104704 as tb1_J104704"
        strSQL += ",tb1.J104705 as tb1_J104705"
        strSQL += ",tb1.J104706 as tb1_J104706"
        strSQL += ",tb1.J104707 as tb1_J104707"
        strSQL += ",tb1.J104708 as tb1_J104708"
        strSQL += ",tb1.J104709 as tb1_J104709"

        strSQL += ",tb1.J204001 as tb1_J204001"
        strSQL += ",tb1.J204002 as tb1_J204002"
        strSQL += ",tb1.J204003 as tb1_J204003"
        strSQL += ",tb1.J204004 as tb1_J204004"
        strSQL += ",tb1.J204005 as tb1_J204005"
        strSQL += ",tb1.J204006 as tb1_J204006"
        strSQL += ",tb1.J204007 as tb1_J204007"
        strSQL += ",tb1.J204008 as tb1_J204008"
        strSQL += ",tb1.J204009 as tb1_J204009"

        strSQL += ",tb1.J204101 as tb1_J204101"
        strSQL += ",tb1.J204102 as tb1_J204102"
        strSQL += ",tb1.J204103 as tb1_J204103"
        strSQL += ",tb1.J204104 as tb1_J204104"
        strSQL += ",tb1.J204105 as tb1_J204105"
        strSQL += ",tb1.J204106 as tb1_J204106"
        strSQL += ",tb1.J204107 as tb1_J204107"
        strSQL += ",tb1.J204108 as tb1_J204108"
        strSQL += ",tb1.J204109 as tb1_J204109"

        strSQL += ",tb1.J204201 as tb1_J204201"
        strSQL += ",tb1.J204202 as tb1_J204202"
        strSQL += ",tb1.J204203 as tb1_J204203"
        strSQL += ",tb1.J204204 as tb1_J204204"
        strSQL += ",tb1.J204205 as tb1_J204205"
        strSQL += ",tb1.J204206 as tb1_J204206"
        strSQL += ",tb1.J204207 as tb1_J204207"
        strSQL += ",tb1.J204208 as tb1_J204208"
        strSQL += ",tb1.J204209 as tb1_J204209"

        strSQL += ",tb1.J204401 as tb1_J204401"
        strSQL += ",tb1.J204402 as tb1_J204402"
        strSQL += ",tb1.J204403 as tb1_J204403"
        strSQL += ",tb1.J204404 as tb1_J204404"
        strSQL += ",tb1.J204405 as tb1_J204405"
        strSQL += ",tb1.J204406 as tb1_J204406"
        strSQL += ",tb1.J204407 as tb1_J204407"
        strSQL += ",tb1.J204408 as tb1_J204408"
        strSQL += ",tb1.J204409 as tb1_J204409"

        strSQL += ",tb1.J204501 as tb1_J204501"
        strSQL += ",tb1.J204502 as tb1_J204502"
        strSQL += ",tb1.J204503 as tb1_J204503"
        strSQL += ",tb1.J204504 as tb1_J204504"
        strSQL += ",tb1.J204505 as tb1_J204505"
        strSQL += ",tb1.J204506 as tb1_J204506"
        strSQL += ",tb1.J204507 as tb1_J204507"
        strSQL += ",tb1.J204508 as tb1_J204508"
        strSQL += ",tb1.J204509 as tb1_J204509"

        strSQL += ",tb1.J204701 as tb1_J204701"
        strSQL += ",tb1.J204702 as tb1_J204702"
        strSQL += ",tb1.J204703 as tb1_J204703"
        strSQL += ",tb1.J204704 as tb1_J204704"
        strSQL += ",tb1.J204705 as tb1_J204705"
        strSQL += ",tb1.J204706 as tb1_J204706"
        strSQL += ",tb1.J204707 as tb1_J204707"
        strSQL += ",tb1.J204708 as tb1_J204708"
        strSQL += ",tb1.J204709 as tb1_J204709"

        strSQL += ",tb1.J104801 as tb1_J104801"
        strSQL += ",tb1.J104802 as tb1_J104802"
        strSQL += ",tb1.J104803 as tb1_J104803"
        strSQL += ",tb1.J104804 as tb1_J104804"
        strSQL += ",tb1.J104805 as tb1_J104805"
        strSQL += ",tb1.J104806 as tb1_J104806"
        strSQL += ",tb1.J104807 as tb1_J104807"
        strSQL += ",tb1.J104808 as tb1_J104808"
        strSQL += ",tb1.J104809 as tb1_J104809"

        strSQL += ",tb1.J204801 as tb1_J204801"
        strSQL += ",tb1.J204802 as tb1_J204802"
        strSQL += ",tb1.J204803 as tb1_J204803"
        strSQL += ",tb1.J204804 as tb1_J204804"
        strSQL += ",tb1.J204805 as tb1_J204805"
        strSQL += ",tb1.J204806 as tb1_J204806"
        strSQL += ",tb1.J204807 as tb1_J204807"
        strSQL += ",tb1.J204808 as tb1_J204808"
        strSQL += ",tb1.J204809 as tb1_J204809"

        ' From here the columns come from tb2, the JISY07032 row joined on the same year,
        ' prefecture, insurer and division as tb1.
        strSQL += ",tb2.J3021 as tb2_J3021"
        strSQL += ",tb2.J3031 as tb2_J3031"
        strSQL += ",tb2.J3201 as tb2_J3201"
        strSQL += ",tb2.J3202 as tb2_J3202"
        strSQL += ",tb2.J3205 as tb2_J3205"
        strSQL += ",tb2.J3211 as tb2_J3211"
        strSQL += ",tb2.J3215 as tb2_J3215"
        strSQL += ",tb2.J3207 as tb2_J3207"

        strSQL += ",tb2.J4021 as tb2_J4021"
        strSQL += ",tb2.J4031 as tb2_J4031"
        strSQL += ",tb2.J4201 as tb2_J4201"
        strSQL += ",tb2.J4202 as tb2_J4202"
        strSQL += ",tb2.J4205 as tb2_J4205"
        strSQL += ",tb2.J4211 as tb2_J4211"
        strSQL += ",tb2.J4215 as tb2_J4215"
        strSQL += ",tb2.J4207 as tb2_J4207"

        strSQL += ",tb2.J5213 as tb2_J5213"

        strSQL += ",tb2.J3212 as tb2_J3212"
        strSQL += ",tb2.J3217 as tb2_J3217"
        strSQL += ",tb2.J4212 as tb2_J4212"
        strSQL += ",tb2.J4217 as tb2_J4217"
        strSQL += ",tb2.J5212 as tb2_J5212"
        strSQL += ",tb2.J5217 as tb2_J5217"
        strSQL += ",tb2.J5211 as tb2_J5211"
        strSQL += ",tb2.J5215 as tb2_J5215"
        strSQL += ",tb2.J5218 as tb2_J5218"
        strSQL += ",tb2.J1191 as tb2_J1191"
        strSQL += ",tb2.J2191 as tb2_J2191"
        strSQL += ",tb2.J3191 as tb2_J3191"
        strSQL += ",tb2.J4191 as tb2_J4191"
        strSQL += ",tb2.J5191 as tb2_J5191"
        strSQL += ",tb2.J3208 as tb2_J3208"
        strSQL += ",tb2.J3218 as tb2_J3218"
        strSQL += ",tb2.J4208 as tb2_J4208"
        strSQL += ",tb2.J4218 as tb2_J4218"
        strSQL += ",tb2.J5219 as tb2_J5219"
        strSQL += ",tb2.J5220 as tb2_J5220"

        '1(1)
        strSQL += ",tb2.J304001 as tb2_J304001"
        strSQL += ",tb2.J304002 as tb2_J304002"
        strSQL += ",tb2.J304003 as tb2_J304003"
        strSQL += ",tb2.J304004 as tb2_J304004"
        strSQL += ",tb2.J304005 as tb2_J304005"
        strSQL += ",tb2.J304006 as tb2_J304006"
        strSQL += ",tb2.J304007 as tb2_J304007"

        ' The tb2 blocks have seven columns each, suffixes 01 to 07, not nine. The J304xx and
        ' J404xx prefixes use the same group numbers as tb1 plus the 048 group.
        strSQL += ",tb2.J304101 as tb2_J304101"
        strSQL += ",tb2.J304102 as tb2_J304102"
        strSQL += ",tb2.J304103 as tb2_J304103"
        strSQL += ",tb2.J304104 as tb2_J304104"
        strSQL += ",tb2.J304105 as tb2_J304105"
        strSQL += ",tb2.J304106 as tb2_J304106"
        strSQL += ",tb2.J304107 as tb2_J304107"

        strSQL += ",tb2.J304201 as tb2_J304201"
        strSQL += ",tb2.J304202 as tb2_J304202"
        strSQL += ",tb2.J304203 as tb2_J304203"
        strSQL += ",tb2.J304204 as tb2_J304204"
        strSQL += ",tb2.J304205 as tb2_J304205"
        strSQL += ",tb2.J304206 as tb2_J304206"
        strSQL += ",tb2.J304207 as tb2_J304207"

        strSQL += ",tb2.J304401 as tb2_J304401"
        strSQL += ",tb2.J304402 as tb2_J304402"
        strSQL += ",tb2.J304403 as tb2_J304403"
        strSQL += ",tb2.J304404 as tb2_J304404"
        strSQL += ",tb2.J304405 as tb2_J304405"
        strSQL += ",tb2.J304406 as tb2_J304406"
        strSQL += ",tb2.J304407 as tb2_J304407"

        strSQL += ",tb2.J304501 as tb2_J304501"
        strSQL += ",tb2.J304502 as tb2_J304502"
        strSQL += ",tb2.J304503 as tb2_J304503"
        strSQL += ",tb2.J304504 as tb2_J304504"
        strSQL += ",tb2.J304505 as tb2_J304505"
        strSQL += ",tb2.J304506 as tb2_J304506"
        strSQL += ",tb2.J304507 as tb2_J304507"

        strSQL += ",tb2.J304701 as tb2_J304701"
        strSQL += ",tb2.J304702 as tb2_J304702"
        strSQL += ",tb2.J304703 as tb2_J304703"
        strSQL += ",tb2.J304704 as tb2_J304704"
        strSQL += ",tb2.J304705 as tb2_J304705"
        strSQL += ",tb2.J304706 as tb2_J304706"
        strSQL += ",tb2.J304707 as tb2_J304707"

        strSQL += ",tb2.J404001 as tb2_J404001"
        strSQL += ",tb2.J404002 as tb2_J404002"
        strSQL += ",tb2.J404003 as tb2_J404003"
        strSQL += ",tb2.J404004 as tb2_J404004"
        strSQL += ",tb2.J404005 as tb2_J404005"
        strSQL += ",tb2.J404006 as tb2_J404006"
        strSQL += ",tb2.J404007 as tb2_J404007"

        strSQL += ",tb2.J404101 as tb2_J404101"
        strSQL += ",tb2.J404102 as tb2_J404102"
        strSQL += ",tb2.J404103 as tb2_J404103"
        strSQL += ",tb2.J404104 as tb2_J404104"
        strSQL += ",tb2.J404105 as tb2_J404105"
        strSQL += ",tb2.J404106 as tb2_J404106"
        strSQL += ",tb2.J404107 as tb2_J404107"

        strSQL += ",tb2.J404201 as tb2_J404201"
        strSQL += ",tb2.J404202 as tb2_J404202"
        strSQL += ",tb2.J404203 as tb2_J404203"
        strSQL += ",tb2.J404204 as tb2_J404204"
        strSQL += ",tb2.J404205 as tb2_J404205"
        strSQL += ",tb2.J404206 as tb2_J404206"
        strSQL += ",tb2.J404207 as tb2_J404207"

        strSQL += ",tb2.J404401 as tb2_J404401"
        strSQL += ",tb2.J404402 as tb2_J404402"
        strSQL += ",tb2.J404403 as tb2_J404403"
        strSQL += ",tb2.J404404 as tb2_J404404"
        strSQL += ",tb2.J404405 as tb2_J404405"
        strSQL += ",tb2.J404406 as tb2_J404406"
        strSQL += ",tb2.J404407 as tb2_J404407"

        strSQL += ",tb2.J404501 as tb2_J404501"
        strSQL += ",tb2.J404502 as tb2_J404502"
        strSQL += ",tb2.J404503 as tb2_J404503"
        strSQL += ",tb2.J404504 as tb2_J404504"
        strSQL += ",tb2.J404505 as tb2_J404505"
        strSQL += ",tb2.J404506 as tb2_J404506"
        strSQL += ",tb2.J404507 as tb2_J404507"

        strSQL += ",tb2.J404701 as tb2_J404701"
        strSQL += ",tb2.J404702 as tb2_J404702"
        strSQL += ",tb2.J404703 as tb2_J404703"
        strSQL += ",tb2.J404704 as tb2_J404704"
        strSQL += ",tb2.J404705 as tb2_J404705"
        strSQL += ",tb2.J404706 as tb2_J404706"
        strSQL += ",tb2.J404707 as tb2_J404707"

        strSQL += ",tb2.J304801 as tb2_J304801"
        strSQL += ",tb2.J304802 as tb2_J304802"
        strSQL += ",tb2.J304803 as tb2_J304803"
        strSQL += ",tb2.J304804 as tb2_J304804"
        strSQL += ",tb2.J304805 as tb2_J304805"
        strSQL += ",tb2.J304806 as tb2_J304806"
        strSQL += ",tb2.J304807 as tb2_J304807"

        strSQL += ",tb2.J404801 as tb2_J404801"
        strSQL += ",tb2.J404802 as tb2_J404802"
        strSQL += ",tb2.J404803 as tb2_J404803"
        strSQL += ",tb2.J404804 as tb2_J404804"
        strSQL += ",tb2.J404805 as tb2_J404805"
        strSQL += ",tb2.J404806 as tb2_J404806"
        strSQL += ",tb2.J404807 as tb2_J404807"

        strSQL += ",gm10.GENGO as gm10_GENGO"
        ' Converts J0012 to an era date string. The era year is J0012's year minus the first four
        ' characters of the matching gm10.SDATE, plus one. 'FM' drops padding, so month and day
        ' appear without leading zeros. For example, if SDATE starts with year Y and J0012 falls
        ' in Y+3 on the fifth day of the second month, the result is 4年2月5日. If no era matches,
        ' gm10.SDATE is null and so is the whole value.
        strSQL += ",to_char(to_number(to_char(tb1.J0012,'YYYY'),'9999') - to_number(substr(gm10.SDATE,1,4),'9999') + 1,'FM99年') || to_char(tb1.J0012,'FMMM月FMDD日') as gm10_WAREKI"

        strSQL += ",gm11.GENGO as gm11_GENGO"
        ' Same era conversion as gm10_WAREKI, applied to J0021 with its own era row gm11.
        strSQL += ",to_char(to_number(to_char(tb1.J0021,'YYYY'),'9999') - to_number(substr(gm11.SDATE,1,4),'9999') + 1,'FM99年') || to_char(tb1.J0021,'FMMM月FMDD日') as gm11_WAREKI"

        ' Scalar subquery that fetches the insurer name for the row's TCD and HCD directly,
        ' independent of the hm1 join below.
        strSQL += ",(select HNM from 保険者マスタ where " _
               & " TCD=tb1.TCD " _
               & " and  HCD=tb1.HCD" _
               & ") as HNAME"


        ' The era label for gﾈﾝﾄﾞ is computed once in VB and inlined as a quoted literal with
        ' spaces removed. Every result row carries the same value.
        strSQL += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"

        ' Wareki1 to Wareki5 are the labels for one to five years after gﾈﾝﾄﾞ. DateAdd with "yyyy"
        ' shifts only the year, so each label follows the same rule as Wareki.
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"

        ' Wareki01 to Wareki05 mirror the forward labels for one to five years before gﾈﾝﾄﾞ.
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        strSQL += ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        strSQL += ", hm1.TNM as hm1_TNM"
        strSQL += ", hm1.HNM as hm1_HNM"
        strSQL += ", tm1.TNM as tm1_TNM"
        ' Prefers oldhcd when it is greater than zero and otherwise uses hcd, formatted as three
        ' zero-padded digits. For example, hcd 45 with oldhcd 0 or null gives 045. A null oldhcd
        ' fails the > 0 test in SQL and falls to the else branch.
        strSQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSQL += ", jm1.印刷F as jm1_印刷F"
        strSQL += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' Only the time-of-day part of ﾁｪｯｸ時間 is returned, as an HH24:MI:SS string.
        strSQL += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        strSQL += ", gm1.GENGO as gm1_GENGO"
        strSQL += ", gm1.SDATE as gm1_SDATE"

        strSQL += ", gm2.GENGO as gm2_GENGO"
        strSQL += ", gm2.SDATE as gm2_SDATE"

        strSQL += ", gm3.GENGO as gm3_GENGO"
        strSQL += ", gm3.SDATE as gm3_SDATE"

        ' VB's And binds tighter than Or, so the test reads (1–299) Or 0 Or 999. Those insurer
        ' numbers get gﾈﾝｹﾞﾂ moved back three months, and any other number gets it moved back two.
        ' For example, with gﾈﾝｹﾞﾂ in the sixth month, number 0 gives the third month and number
        ' 300 gives the fourth. The result also picks the gm3 era row below.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' stuki is inlined in its default Date-to-string form, not in yyyyMMdd like the GENGO
        ' joins.
        strSQL += ",'" & stuki & "' as stuki"

        strSQL += " from JISY07031 as tb1"
        ' The inner join drops any JISY07031 row that has no JISY07032 row with the same four key
        ' values.
        strSQL += " inner join JISY07032 as tb2 on tb1.NENDO =  tb2.NENDO" _
          & " and tb1.TCD =  tb2.TCD" _
          & " and tb1.HCD =  tb2.HCD" _
          & " and tb1.DIV =  tb2.DIV"

        ' Left joins keep tb1 rows even when the insurer master or prefecture master has no
        ' matching entry; those columns then come back null.
        strSQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and " _
           & " hm1.HCD = tb1.HCD"

        strSQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping by every selected column reduces 状況F to its distinct rows, and only rows with
        ' DIV 'J' are joined. If one key has several distinct 印刷F or check date and time
        ' combinations, the tb1 row appears once per combination.
        strSQL += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' gm1, gm2 and gm3 are not tied to tb1. Each looks up the era whose SDATE..EDATE range
        ' contains gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ or stuki respectively. The comparison is between yyyyMMdd
        ' strings, whose text order matches date order.
        strSQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' This join is correlated per row, on the era containing J0012. A null J0012 matches no
        ' era, leaving gm10_GENGO and gm10_WAREKI null.
        strSQL += " left join GENGO As gm10 " _
        & "On gm10.SDATE <= to_char(tb1.J0012, 'YYYYMMDD') " _
        & "AND gm10.EDATE >= to_char(tb1.J0012, 'YYYYMMDD')"

        strSQL += " left join GENGO As gm11 " _
        & "On gm11.SDATE <= to_char(tb1.J0021, 'YYYYMMDD') " _
        & "AND gm11.EDATE >= to_char(tb1.J0021, 'YYYYMMDD')"




        ' gikbn1 selects the insurer filter. With 0, only the row whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' qualifies. With 1, every insurer whose master SEL is 1 qualifies. Any other value
        ' matches no rows. In every case HCD must lie between 300 and 887, DIV must equal 0, and
        ' the year and prefecture must match.
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" _
          & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" _
          & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" _
          & "  and   " & gikbn1.ToString & " = 0)" _
        & " or ( (select SEL from 保険者マスタ where " _
        & " TCD = tb1.TCD " _
        & " and  HCD = tb1.HCD" _
        & ")  = 1 " _
        & " and   " & gikbn1.ToString & "= 1))" _
          & "  and  tb1.HCD between 300 and 887" _
          & "  and  tb1.DIV = 00"

        ' Rows reach PrintExec in ascending insurer number order.
        strSQL += " order by tb1.hcd"

        strSQL += ";"

        Try
            ' The name J06031印 is passed with the finished SQL, and PrintExec's Boolean result
            ' becomes this function's result.
            If PrintExec("J06031印", strSQL) = True Then
                blnRet = True
            End If
        Catch ex As Exception
            ' The new message is the report name directly followed by the original message, with
            ' no separator.
            Throw New Exception("J06031印" & ex.Message, ex)
        End Try

        Return blnRet

    End Function
#End Region

End Class
