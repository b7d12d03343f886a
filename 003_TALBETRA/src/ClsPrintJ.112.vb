' Two print functions each build one SELECT statement as a string and pass it, with a report name,
' to PrintExec, whose Boolean result becomes their own. Each query reads rows from a single source
' table for the Date gﾈﾝﾄﾞ, the prefecture code gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and HCD 999, and left-joins the
' insurer master, the prefecture master and three GENGO rows. Values worked out in VB, such as
' cm.GetWareki strings for eleven years and a shifted month, are spliced in as literal columns so
' every row carries them. The globals gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, and cm, must
' be set before either function is called. The two functions differ only in source table and
' report name.
Option Explicit On

Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html

Imports System.Data.SqlClient

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns True only when PrintExec returns True for report "J07024公印"; otherwise it returns
    ''' False. The SQL is built before the Try, so an exception raised by cm.GetWareki or a date
    ''' conversion while building it propagates unwrapped, while one raised inside PrintExec is
    ''' wrapped at the Catch.
    ''' </summary>
    Public Function J07024公印_Print() As Boolean
        ' Assigning to the function name sets the default result, so a False from PrintExec simply
        ' falls through to End Function with False.
        J07024公印_Print = False

        Dim wSql As String = ""
        wSql = "select "

        ' Every source column gets a tb1_ alias so the field names the report sees are prefixed by
        ' their table, in the same way as the hm1_, tm1_ and gm columns further down.
        wSql = wSql & " tb1.NENDO as tb1_NENDO"
        wSql = wSql & ",tb1.TCD as tb1_TCD"
        ' The J columns are not a continuous run: numbers such as J0014, J0020, J0024 and J0070
        ' are not selected, so those fields are not available to the report from this query.
        wSql = wSql & ",tb1.J0011 as tb1_J0011"
        wSql = wSql & ",tb1.J0012 as tb1_J0012"
        wSql = wSql & ",tb1.J0013 as tb1_J0013"
        wSql = wSql & ",tb1.J0015 as tb1_J0015"
        wSql = wSql & ",tb1.J0016 as tb1_J0016"
        wSql = wSql & ",tb1.J0017 as tb1_J0017"
        wSql = wSql & ",tb1.J0018 as tb1_J0018"
        wSql = wSql & ",tb1.J0019 as tb1_J0019"
        wSql = wSql & ",tb1.J0021 as tb1_J0021"
        wSql = wSql & ",tb1.J0022 as tb1_J0022"
        wSql = wSql & ",tb1.J0023 as tb1_J0023"
        wSql = wSql & ",tb1.J0025 as tb1_J0025"
        wSql = wSql & ",tb1.J0026 as tb1_J0026"
        wSql = wSql & ",tb1.J0027 as tb1_J0027"
        wSql = wSql & ",tb1.J0028 as tb1_J0028"
        wSql = wSql & ",tb1.J0029 as tb1_J0029"
        wSql = wSql & ",tb1.J0031 as tb1_J0031"
        wSql = wSql & ",tb1.J0032 as tb1_J0032"
        wSql = wSql & ",tb1.J0033 as tb1_J0033"
        wSql = wSql & ",tb1.J0035 as tb1_J0035"
        wSql = wSql & ",tb1.J0036 as tb1_J0036"
        wSql = wSql & ",tb1.J0037 as tb1_J0037"
        wSql = wSql & ",tb1.J0038 as tb1_J0038"
        wSql = wSql & ",tb1.J0039 as tb1_J0039"
        wSql = wSql & ",tb1.J0041 as tb1_J0041"
        wSql = wSql & ",tb1.J0042 as tb1_J0042"
        wSql = wSql & ",tb1.J0043 as tb1_J0043"
        wSql = wSql & ",tb1.J0045 as tb1_J0045"
        wSql = wSql & ",tb1.J0046 as tb1_J0046"
        wSql = wSql & ",tb1.J0047 as tb1_J0047"
        wSql = wSql & ",tb1.J0048 as tb1_J0048"
        wSql = wSql & ",tb1.J0049 as tb1_J0049"
        wSql = wSql & ",tb1.J0051 as tb1_J0051"
        wSql = wSql & ",tb1.J0052 as tb1_J0052"
        wSql = wSql & ",tb1.J0053 as tb1_J0053"
        wSql = wSql & ",tb1.J0055 as tb1_J0055"
        wSql = wSql & ",tb1.J0056 as tb1_J0056"
        wSql = wSql & ",tb1.J0057 as tb1_J0057"
        wSql = wSql & ",tb1.J0058 as tb1_J0058"
        wSql = wSql & ",tb1.J0059 as tb1_J0059"
        wSql = wSql & ",tb1.J0061 as tb1_J0061"
        wSql = wSql & ",tb1.J0062 as tb1_J0062"
        wSql = wSql & ",tb1.J0071 as tb1_J0071"
        wSql = wSql & ",tb1.J0072 as tb1_J0072"
        wSql = wSql & ",tb1.J0073 as tb1_J0073"
        wSql = wSql & ",tb1.J0075 as tb1_J0075"
        wSql = wSql & ",tb1.J0076 as tb1_J0076"
        wSql = wSql & ",tb1.J0078 as tb1_J0078"
        wSql = wSql & ",tb1.J0079 as tb1_J0079"
        wSql = wSql & ",tb1.J0081 as tb1_J0081"
        wSql = wSql & ",tb1.J0082 as tb1_J0082"
        wSql = wSql & ",tb1.J0083 as tb1_J0083"
        wSql = wSql & ",tb1.J0085 as tb1_J0085"
        wSql = wSql & ",tb1.J0086 as tb1_J0086"
        wSql = wSql & ",tb1.J0088 as tb1_J0088"
        wSql = wSql & ",tb1.J0089 as tb1_J0089"
        wSql = wSql & ",tb1.J0091 as tb1_J0091"
        wSql = wSql & ",tb1.J0092 as tb1_J0092"
        wSql = wSql & ",tb1.J0093 as tb1_J0093"
        wSql = wSql & ",tb1.J0095 as tb1_J0095"
        wSql = wSql & ",tb1.J0096 as tb1_J0096"
        wSql = wSql & ",tb1.J0098 as tb1_J0098"
        wSql = wSql & ",tb1.J0099 as tb1_J0099"
        wSql = wSql & ",tb1.J0101 as tb1_J0101"
        wSql = wSql & ",tb1.J0102 as tb1_J0102"
        wSql = wSql & ",tb1.J0103 as tb1_J0103"
        wSql = wSql & ",tb1.J0105 as tb1_J0105"
        wSql = wSql & ",tb1.J0106 as tb1_J0106"
        wSql = wSql & ",tb1.J0108 as tb1_J0108"
        wSql = wSql & ",tb1.J0109 as tb1_J0109"
        wSql = wSql & ",tb1.J0111 as tb1_J0111"
        wSql = wSql & ",tb1.J0112 as tb1_J0112"
        wSql = wSql & ",tb1.J0113 as tb1_J0113"
        wSql = wSql & ",tb1.J0115 as tb1_J0115"
        wSql = wSql & ",tb1.J0116 as tb1_J0116"
        wSql = wSql & ",tb1.J0118 as tb1_J0118"
        wSql = wSql & ",tb1.J0119 as tb1_J0119"
        wSql = wSql & ",tb1.J0121 as tb1_J0121"
        wSql = wSql & ",tb1.J0122 as tb1_J0122"
        wSql = wSql & ",tb1.J0131 as tb1_J0131"
        wSql = wSql & ",tb1.J0132 as tb1_J0132"
        wSql = wSql & ",tb1.J0133 as tb1_J0133"
        wSql = wSql & ",tb1.J0135 as tb1_J0135"
        wSql = wSql & ",tb1.J0136 as tb1_J0136"
        wSql = wSql & ",tb1.J0137 as tb1_J0137"
        wSql = wSql & ",tb1.J0138 as tb1_J0138"
        wSql = wSql & ",tb1.J0139 as tb1_J0139"
        wSql = wSql & ",tb1.J0141 as tb1_J0141"
        wSql = wSql & ",tb1.J0142 as tb1_J0142"
        wSql = wSql & ",tb1.J0143 as tb1_J0143"
        wSql = wSql & ",tb1.J0145 as tb1_J0145"
        wSql = wSql & ",tb1.J0146 as tb1_J0146"
        wSql = wSql & ",tb1.J0147 as tb1_J0147"
        wSql = wSql & ",tb1.J0148 as tb1_J0148"
        wSql = wSql & ",tb1.J0149 as tb1_J0149"
        wSql = wSql & ",tb1.J0151 as tb1_J0151"
        wSql = wSql & ",tb1.J0152 as tb1_J0152"
        wSql = wSql & ",tb1.J0161 as tb1_J0161"
        wSql = wSql & ",tb1.J0162 as tb1_J0162"
        wSql = wSql & ",tb1.J0163 as tb1_J0163"
        wSql = wSql & ",tb1.J0165 as tb1_J0165"
        wSql = wSql & ",tb1.J0166 as tb1_J0166"
        wSql = wSql & ",tb1.J0167 as tb1_J0167"
        wSql = wSql & ",tb1.J0168 as tb1_J0168"
        wSql = wSql & ",tb1.J0169 as tb1_J0169"
        wSql = wSql & ",tb1.J0171 as tb1_J0171"
        wSql = wSql & ",tb1.J0172 as tb1_J0172"
        wSql = wSql & ",tb1.J0173 as tb1_J0173"
        wSql = wSql & ",tb1.J0175 as tb1_J0175"
        wSql = wSql & ",tb1.J0176 as tb1_J0176"
        wSql = wSql & ",tb1.J0177 as tb1_J0177"
        wSql = wSql & ",tb1.J0178 as tb1_J0178"
        wSql = wSql & ",tb1.J0179 as tb1_J0179"
        wSql = wSql & ",tb1.J0181 as tb1_J0181"
        wSql = wSql & ",tb1.J0182 as tb1_J0182"
        wSql = wSql & ",tb1.J0191 as tb1_J0191"
        wSql = wSql & ",tb1.J0192 as tb1_J0192"
        wSql = wSql & ",tb1.J0193 as tb1_J0193"
        ' J0001 comes last in the list, after J0193, even though its number is the lowest.
        wSql = wSql & ",tb1.J0001 as tb1_J0001"

        ' The string returned by cm.GetWareki is quoted into the SQL as a constant column after
        ' Replace removes every space from it, so each result row holds the same text.
        wSql = wSql & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        ' DateAdd with "yyyy" shifts gﾈﾝﾄﾞ by whole years; a gﾈﾝﾄﾞ in year Y gives year Y+1 here
        ' and year Y+5 for Wareki5, and a 29 February input lands on 28 February in a non-leap
        ' target year.
        wSql = wSql & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        wSql = wSql & ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        wSql = wSql & ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        wSql = wSql & ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        wSql = wSql & ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"

        ' The Wareki0n columns go backwards the same way: a gﾈﾝﾄﾞ in year Y gives Y-1 for Wareki01
        ' and Y-5 for Wareki05.
        wSql = wSql & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        wSql = wSql & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        wSql = wSql & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        wSql = wSql & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        wSql = wSql & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        ' hm1.TNM and tm1.TNM are both named TNM, so the hm1_ and tm1_ aliases are what keep the
        ' two apart in the result.
        wSql = wSql & ", hm1.TNM as hm1_TNM"
        wSql = wSql & ", hm1.HNM as hm1_HNM"
        wSql = wSql & ", tm1.TNM as tm1_TNM"
        ' Uses oldhcd when it is greater than zero and hcd otherwise, formatted by 'FM000' as
        ' three digits with leading zeros: oldhcd 0 with hcd 7 gives "007", oldhcd 12 gives "012".
        ' With no hm1 match both are null, the test is not true, and the result is null.
        wSql = wSql & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ' The gm1, gm2 and gm3 columns come from the three GENGO joins below, one for each of
        ' gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and dtmStuki.
        wSql = wSql & ", gm1.GENGO as gm1_GENGO"
        wSql = wSql & ", gm1.SDATE as gm1_SDATE"
        wSql = wSql & ", gm2.GENGO as gm2_GENGO"
        wSql = wSql & ", gm2.SDATE as gm2_SDATE"
        wSql = wSql & ", gm3.GENGO as gm3_GENGO"
        wSql = wSql & ", gm3.SDATE as gm3_SDATE"
        Dim dtmStuki As Date  'gﾈﾝｹﾞﾂを前3月or2月とする
        ' In VB And binds tighter than Or, so the test reads (1 to 299) Or 0 Or 999. gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' 150, 0 or 999 moves back three months, while 300 moves back two. IIf evaluates both
        ' DateAdd calls every time, and a day that does not exist in the target month is clamped
        ' to that month's last day.
        dtmStuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' dtmStuki is turned into text by the default Date-to-String conversion, which follows the
        ' current culture. The GENGO joins use an explicit yyyyMMdd format instead, so the text in
        ' stuki can differ in form from the dates used for matching.
        wSql = wSql & ",'" & dtmStuki & "' as stuki"

        ' Source table for J07024公印; J07025公印_Print is the same query against JISY0822公.
        wSql = wSql & " from JISY0923公 as tb1"
        ' Left joins keep each tb1 row even when no master row matches, in which case the joined
        ' columns come back null rather than the row being dropped.
        wSql = wSql & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        wSql = wSql & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' Each date is written as an eight-digit yyyyMMdd string. That compares in date order
        ' against SDATE and EDATE only when those hold the same zero-padded form. If more than one
        ' GENGO row covers the date, each tb1 row is repeated once per match.
        wSql = wSql & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        wSql = wSql & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        wSql = wSql & " left join GENGO as gm3 on gm3.SDATE <= '" & dtmStuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & dtmStuki.ToString("yyyyMMdd") & "'"

        ' NENDO is matched against gﾈﾝﾄﾞ in its default Date-to-String form, not yyyyMMdd, while
        ' TCD is spliced unquoted as a number. HCD is fixed at 999, so only those rows reach the
        ' report.
        wSql = wSql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and  tb1.HCD = 999"

        ' Because the WHERE fixes HCD at 999, every row shares the same hcd, and this ORDER BY
        ' does not fix the order among them.
        wSql = wSql & " ORDER BY tb1.hcd "
        wSql = wSql & ";"

        Try

            ' PrintExec receives the report name and the finished SQL, and its result alone
            ' decides this function's return value.
            If PrintExec("J07024公印", wSql) = True Then
                J07024公印_Print = True
            End If

        Catch ex As Exception
            ' The new message is the report name followed directly by the original message with no
            ' separator, for example "J07024公印" then "timeout" gives "J07024公印timeout". The
            ' original exception is kept as InnerException.
            Throw New Exception("J07024公印" & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Same flow as J07024公印_Print: True only when PrintExec returns True for report "J07025公印".
    ''' Exceptions from building the SQL propagate as they are, and those from PrintExec are wrapped
    ''' with the report name.
    ''' </summary>
    Public Function J07025公印_Print() As Boolean
        J07025公印_Print = False

        Dim wSql As String = ""
        wSql = "select "

        ' The column list and aliases match J07024公印_Print, so a change to the shared fields must
        ' be made in both functions to keep the reports in step.
        wSql = wSql & " tb1.NENDO as tb1_NENDO"
        wSql = wSql & ",tb1.TCD as tb1_TCD"
        wSql = wSql & ",tb1.J0011 as tb1_J0011"
        wSql = wSql & ",tb1.J0012 as tb1_J0012"
        wSql = wSql & ",tb1.J0013 as tb1_J0013"
        wSql = wSql & ",tb1.J0015 as tb1_J0015"
        wSql = wSql & ",tb1.J0016 as tb1_J0016"
        wSql = wSql & ",tb1.J0017 as tb1_J0017"
        wSql = wSql & ",tb1.J0018 as tb1_J0018"
        wSql = wSql & ",tb1.J0019 as tb1_J0019"
        wSql = wSql & ",tb1.J0021 as tb1_J0021"
        wSql = wSql & ",tb1.J0022 as tb1_J0022"
        wSql = wSql & ",tb1.J0023 as tb1_J0023"
        wSql = wSql & ",tb1.J0025 as tb1_J0025"
        wSql = wSql & ",tb1.J0026 as tb1_J0026"
        wSql = wSql & ",tb1.J0027 as tb1_J0027"
        wSql = wSql & ",tb1.J0028 as tb1_J0028"
        wSql = wSql & ",tb1.J0029 as tb1_J0029"
        wSql = wSql & ",tb1.J0031 as tb1_J0031"
        wSql = wSql & ",tb1.J0032 as tb1_J0032"
        wSql = wSql & ",tb1.J0033 as tb1_J0033"
        wSql = wSql & ",tb1.J0035 as tb1_J0035"
        wSql = wSql & ",tb1.J0036 as tb1_J0036"
        wSql = wSql & ",tb1.J0037 as tb1_J0037"
        wSql = wSql & ",tb1.J0038 as tb1_J0038"
        wSql = wSql & ",tb1.J0039 as tb1_J0039"
        wSql = wSql & ",tb1.J0041 as tb1_J0041"
        wSql = wSql & ",tb1.J0042 as tb1_J0042"
        wSql = wSql & ",tb1.J0043 as tb1_J0043"
        wSql = wSql & ",tb1.J0045 as tb1_J0045"
        wSql = wSql & ",tb1.J0046 as tb1_J0046"
        wSql = wSql & ",tb1.J0047 as tb1_J0047"
        wSql = wSql & ",tb1.J0048 as tb1_J0048"
        wSql = wSql & ",tb1.J0049 as tb1_J0049"
        wSql = wSql & ",tb1.J0051 as tb1_J0051"
        wSql = wSql & ",tb1.J0052 as tb1_J0052"
        wSql = wSql & ",tb1.J0053 as tb1_J0053"
        wSql = wSql & ",tb1.J0055 as tb1_J0055"
        wSql = wSql & ",tb1.J0056 as tb1_J0056"
        wSql = wSql & ",tb1.J0057 as tb1_J0057"
        wSql = wSql & ",tb1.J0058 as tb1_J0058"
        wSql = wSql & ",tb1.J0059 as tb1_J0059"
        wSql = wSql & ",tb1.J0061 as tb1_J0061"
        wSql = wSql & ",tb1.J0062 as tb1_J0062"
        wSql = wSql & ",tb1.J0071 as tb1_J0071"
        wSql = wSql & ",tb1.J0072 as tb1_J0072"
        wSql = wSql & ",tb1.J0073 as tb1_J0073"
        wSql = wSql & ",tb1.J0075 as tb1_J0075"
        wSql = wSql & ",tb1.J0076 as tb1_J0076"
        wSql = wSql & ",tb1.J0078 as tb1_J0078"
        wSql = wSql & ",tb1.J0079 as tb1_J0079"
        wSql = wSql & ",tb1.J0081 as tb1_J0081"
        wSql = wSql & ",tb1.J0082 as tb1_J0082"
        wSql = wSql & ",tb1.J0083 as tb1_J0083"
        wSql = wSql & ",tb1.J0085 as tb1_J0085"
        wSql = wSql & ",tb1.J0086 as tb1_J0086"
        wSql = wSql & ",tb1.J0088 as tb1_J0088"
        wSql = wSql & ",tb1.J0089 as tb1_J0089"
        wSql = wSql & ",tb1.J0091 as tb1_J0091"
        wSql = wSql & ",tb1.J0092 as tb1_J0092"
        wSql = wSql & ",tb1.J0093 as tb1_J0093"
        wSql = wSql & ",tb1.J0095 as tb1_J0095"
        wSql = wSql & ",tb1.J0096 as tb1_J0096"
        wSql = wSql & ",tb1.J0098 as tb1_J0098"
        wSql = wSql & ",tb1.J0099 as tb1_J0099"
        wSql = wSql & ",tb1.J0101 as tb1_J0101"
        wSql = wSql & ",tb1.J0102 as tb1_J0102"
        wSql = wSql & ",tb1.J0103 as tb1_J0103"
        wSql = wSql & ",tb1.J0105 as tb1_J0105"
        wSql = wSql & ",tb1.J0106 as tb1_J0106"
        wSql = wSql & ",tb1.J0108 as tb1_J0108"
        wSql = wSql & ",tb1.J0109 as tb1_J0109"
        wSql = wSql & ",tb1.J0111 as tb1_J0111"
        wSql = wSql & ",tb1.J0112 as tb1_J0112"
        wSql = wSql & ",tb1.J0113 as tb1_J0113"
        wSql = wSql & ",tb1.J0115 as tb1_J0115"
        wSql = wSql & ",tb1.J0116 as tb1_J0116"
        wSql = wSql & ",tb1.J0118 as tb1_J0118"
        wSql = wSql & ",tb1.J0119 as tb1_J0119"
        wSql = wSql & ",tb1.J0121 as tb1_J0121"
        wSql = wSql & ",tb1.J0122 as tb1_J0122"
        wSql = wSql & ",tb1.J0131 as tb1_J0131"
        wSql = wSql & ",tb1.J0132 as tb1_J0132"
        wSql = wSql & ",tb1.J0133 as tb1_J0133"
        wSql = wSql & ",tb1.J0135 as tb1_J0135"
        wSql = wSql & ",tb1.J0136 as tb1_J0136"
        wSql = wSql & ",tb1.J0137 as tb1_J0137"
        wSql = wSql & ",tb1.J0138 as tb1_J0138"
        wSql = wSql & ",tb1.J0139 as tb1_J0139"
        wSql = wSql & ",tb1.J0141 as tb1_J0141"
        wSql = wSql & ",tb1.J0142 as tb1_J0142"
        wSql = wSql & ",tb1.J0143 as tb1_J0143"
        wSql = wSql & ",tb1.J0145 as tb1_J0145"
        wSql = wSql & ",tb1.J0146 as tb1_J0146"
        wSql = wSql & ",tb1.J0147 as tb1_J0147"
        wSql = wSql & ",tb1.J0148 as tb1_J0148"
        wSql = wSql & ",tb1.J0149 as tb1_J0149"
        wSql = wSql & ",tb1.J0151 as tb1_J0151"
        wSql = wSql & ",tb1.J0152 as tb1_J0152"
        wSql = wSql & ",tb1.J0161 as tb1_J0161"
        wSql = wSql & ",tb1.J0162 as tb1_J0162"
        wSql = wSql & ",tb1.J0163 as tb1_J0163"
        wSql = wSql & ",tb1.J0165 as tb1_J0165"
        wSql = wSql & ",tb1.J0166 as tb1_J0166"
        wSql = wSql & ",tb1.J0167 as tb1_J0167"
        wSql = wSql & ",tb1.J0168 as tb1_J0168"
        wSql = wSql & ",tb1.J0169 as tb1_J0169"
        wSql = wSql & ",tb1.J0171 as tb1_J0171"
        wSql = wSql & ",tb1.J0172 as tb1_J0172"
        wSql = wSql & ",tb1.J0173 as tb1_J0173"
        wSql = wSql & ",tb1.J0175 as tb1_J0175"
        wSql = wSql & ",tb1.J0176 as tb1_J0176"
        wSql = wSql & ",tb1.J0177 as tb1_J0177"
        wSql = wSql & ",tb1.J0178 as tb1_J0178"
        wSql = wSql & ",tb1.J0179 as tb1_J0179"
        wSql = wSql & ",tb1.J0181 as tb1_J0181"
        wSql = wSql & ",tb1.J0182 as tb1_J0182"
        wSql = wSql & ",tb1.J0191 as tb1_J0191"
        wSql = wSql & ",tb1.J0192 as tb1_J0192"
        wSql = wSql & ",tb1.J0193 as tb1_J0193"
        wSql = wSql & ",tb1.J0001 as tb1_J0001"

        ' The eleven era columns are built the same way as in J07024公印_Print: the same
        ' cm.GetWareki text with spaces removed, from gﾈﾝﾄﾞ shifted by -5 to +5 whole years.
        wSql = wSql & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        wSql = wSql & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        wSql = wSql & ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        wSql = wSql & ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        wSql = wSql & ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        wSql = wSql & ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"

        wSql = wSql & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        wSql = wSql & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        wSql = wSql & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        wSql = wSql & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        wSql = wSql & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        wSql = wSql & ", hm1.TNM as hm1_TNM"
        wSql = wSql & ", hm1.HNM as hm1_HNM"
        wSql = wSql & ", tm1.TNM as tm1_TNM"
        ' The code is taken from oldhcd when positive and from hcd otherwise, zero-padded to three
        ' digits, e.g. hcd 45 with no oldhcd gives "045".
        wSql = wSql & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        wSql = wSql & ", gm1.GENGO as gm1_GENGO"
        wSql = wSql & ", gm1.SDATE as gm1_SDATE"
        wSql = wSql & ", gm2.GENGO as gm2_GENGO"
        wSql = wSql & ", gm2.SDATE as gm2_SDATE"
        wSql = wSql & ", gm3.GENGO as gm3_GENGO"
        wSql = wSql & ", gm3.SDATE as gm3_SDATE"
        Dim dtmStuki As Date  'gﾈﾝｹﾞﾂを前3月or2月とする
        ' Same rule as in J07024公印_Print: codes 1 to 299, 0 and 999 step three months back from
        ' gﾈﾝｹﾞﾂ, and all others step two. The shifted date drives both the stuki column and the
        ' gm3 join.
        dtmStuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        wSql = wSql & ",'" & dtmStuki & "' as stuki"


        ' This table is the only difference in the query from J07024公印_Print; all joins and
        ' filters that follow are identical.
        wSql = wSql & " from JISY0822公 as tb1"
        wSql = wSql & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        wSql = wSql & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' The era row is picked by a date range: gm1 covers gﾈﾝﾄﾞ, gm2 covers gﾈﾝｹﾞﾂ and gm3
        ' covers dtmStuki, and no match leaves those columns null.
        wSql = wSql & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        wSql = wSql & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        wSql = wSql & " left join GENGO as gm3 on gm3.SDATE <= '" & dtmStuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & dtmStuki.ToString("yyyyMMdd") & "'"

        ' Rows are restricted to the current gﾈﾝﾄﾞ, the prefecture in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and HCD 999,
        ' exactly as in J07024公印_Print.
        wSql = wSql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and  tb1.HCD = 999"

        wSql = wSql & " ORDER BY tb1.hcd "
        wSql = wSql & ";"

        Try

            ' The report name passed here must differ from J07024公印, since it is the only other
            ' input PrintExec receives besides the SQL.
            If PrintExec("J07025公印", wSql) = True Then
                J07025公印_Print = True
            End If

        Catch ex As Exception
            ' The report name is prefixed directly to the inner message, so a failure reads as
            ' "J07025公印" followed by the original text, and the cause stays available as
            ' InnerException.
            Throw New Exception("J07025公印" & ex.Message, ex)

        End Try

    End Function

End Class
