' Two report methods of the page class each build one SQL SELECT as text, hand it to PrintExec
' with a report name, and pass back PrintExec's Boolean result. They share no state of their own.
' Both read the same values from elsewhere in the class: the year date gﾈﾝﾄﾞ, the month date
' gﾈﾝｹﾞﾂ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and the helper cm.GetWareki. These must hold their values
' before either method is called, because they are written into the SQL as literals. The two
' queries differ only in the source table, in two extra columns and in the report name.
Option Explicit On
Option Strict On

Imports Microsoft.Reporting.WebForms

Imports System.Drawing.Printing
Imports System.Data.OleDb


Imports System.Web.UI
Imports System.Web.UI.WebControls

Imports iTextSharp.text
Imports iTextSharp.text.pdf


Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Builds the query for the J07036公印 report from JISY0833公 and returns True only when PrintExec
    ''' returns True. A failure inside PrintExec is rethrown with the report name in front of its
    ''' message.
    ''' </summary>
    Function J07036公印_Print() As Boolean


        ' Stays False unless PrintExec reports success, so a False return means PrintExec itself
        ' returned False rather than threw.
        Dim flg As Boolean = False

        Dim s As String = ""
        ' Each tb1 column is aliased with a tb1_ prefix. These aliases are the names the result
        ' carries into PrintExec, so renaming one changes the field name that anything downstream
        ' looks up.
        s = "select "
        s = s + " tb1.NENDO as tb1_NENDO"
        s = s + ",tb1.TCD as tb1_TCD"
        s = s + ",tb1.J0011 as tb1_J0011"
        s = s + ",tb1.J0012 as tb1_J0012"
        s = s + ",tb1.J0013 as tb1_J0013"
        s = s + ",tb1.J0015 as tb1_J0015"
        s = s + ",tb1.J0016 as tb1_J0016"
        s = s + ",tb1.J0017 as tb1_J0017"
        s = s + ",tb1.J0018 as tb1_J0018"
        s = s + ",tb1.J0019 as tb1_J0019"
        s = s + ",tb1.J0021 as tb1_J0021"
        s = s + ",tb1.J0022 as tb1_J0022"
        s = s + ",tb1.J0023 as tb1_J0023"
        s = s + ",tb1.J0025 as tb1_J0025"
        s = s + ",tb1.J0026 as tb1_J0026"
        s = s + ",tb1.J0027 as tb1_J0027"
        s = s + ",tb1.J0028 as tb1_J0028"
        s = s + ",tb1.J0029 as tb1_J0029"
        s = s + ",tb1.J0031 as tb1_J0031"
        s = s + ",tb1.J0032 as tb1_J0032"
        s = s + ",tb1.J0033 as tb1_J0033"
        s = s + ",tb1.J0035 as tb1_J0035"
        s = s + ",tb1.J0036 as tb1_J0036"
        s = s + ",tb1.J0037 as tb1_J0037"
        s = s + ",tb1.J0038 as tb1_J0038"
        s = s + ",tb1.J0039 as tb1_J0039"
        s = s + ",tb1.J0041 as tb1_J0041"
        s = s + ",tb1.J0042 as tb1_J0042"
        s = s + ",tb1.J0043 as tb1_J0043"
        s = s + ",tb1.J0045 as tb1_J0045"
        s = s + ",tb1.J0046 as tb1_J0046"
        s = s + ",tb1.J0047 as tb1_J0047"
        s = s + ",tb1.J0048 as tb1_J0048"
        s = s + ",tb1.J0049 as tb1_J0049"
        s = s + ",tb1.J0051 as tb1_J0051"
        s = s + ",tb1.J0052 as tb1_J0052"
        s = s + ",tb1.J0053 as tb1_J0053"
        s = s + ",tb1.J0055 as tb1_J0055"
        s = s + ",tb1.J0056 as tb1_J0056"
        s = s + ",tb1.J0057 as tb1_J0057"
        s = s + ",tb1.J0058 as tb1_J0058"
        s = s + ",tb1.J0059 as tb1_J0059"
        s = s + ",tb1.J0061 as tb1_J0061"
        s = s + ",tb1.J0062 as tb1_J0062"
        s = s + ",tb1.J0071 as tb1_J0071"
        s = s + ",tb1.J0072 as tb1_J0072"
        s = s + ",tb1.J0073 as tb1_J0073"
        s = s + ",tb1.J0075 as tb1_J0075"
        s = s + ",tb1.J0076 as tb1_J0076"
        s = s + ",tb1.J0078 as tb1_J0078"
        s = s + ",tb1.J0079 as tb1_J0079"
        s = s + ",tb1.J0081 as tb1_J0081"
        s = s + ",tb1.J0082 as tb1_J0082"
        s = s + ",tb1.J0083 as tb1_J0083"
        s = s + ",tb1.J0085 as tb1_J0085"
        s = s + ",tb1.J0086 as tb1_J0086"
        s = s + ",tb1.J0088 as tb1_J0088"
        s = s + ",tb1.J0089 as tb1_J0089"
        s = s + ",tb1.J0091 as tb1_J0091"
        s = s + ",tb1.J0092 as tb1_J0092"
        s = s + ",tb1.J0093 as tb1_J0093"
        s = s + ",tb1.J0095 as tb1_J0095"
        s = s + ",tb1.J0096 as tb1_J0096"
        s = s + ",tb1.J0098 as tb1_J0098"
        s = s + ",tb1.J0099 as tb1_J0099"
        s = s + ",tb1.J0101 as tb1_J0101"
        s = s + ",tb1.J0102 as tb1_J0102"
        s = s + ",tb1.J0103 as tb1_J0103"
        s = s + ",tb1.J0105 as tb1_J0105"
        s = s + ",tb1.J0106 as tb1_J0106"
        s = s + ",tb1.J0108 as tb1_J0108"
        s = s + ",tb1.J0109 as tb1_J0109"
        s = s + ",tb1.J0111 as tb1_J0111"
        s = s + ",tb1.J0112 as tb1_J0112"
        s = s + ",tb1.J0113 as tb1_J0113"
        s = s + ",tb1.J0115 as tb1_J0115"
        s = s + ",tb1.J0116 as tb1_J0116"
        s = s + ",tb1.J0118 as tb1_J0118"
        s = s + ",tb1.J0119 as tb1_J0119"
        s = s + ",tb1.J0121 as tb1_J0121"
        s = s + ",tb1.J0122 as tb1_J0122"
        s = s + ",tb1.J0131 as tb1_J0131"
        s = s + ",tb1.J0132 as tb1_J0132"
        s = s + ",tb1.J0133 as tb1_J0133"
        s = s + ",tb1.J0135 as tb1_J0135"
        s = s + ",tb1.J0136 as tb1_J0136"
        s = s + ",tb1.J0137 as tb1_J0137"
        s = s + ",tb1.J0138 as tb1_J0138"
        s = s + ",tb1.J0139 as tb1_J0139"
        s = s + ",tb1.J0141 as tb1_J0141"
        s = s + ",tb1.J0142 as tb1_J0142"
        s = s + ",tb1.J0143 as tb1_J0143"
        s = s + ",tb1.J0145 as tb1_J0145"
        s = s + ",tb1.J0146 as tb1_J0146"
        s = s + ",tb1.J0147 as tb1_J0147"
        s = s + ",tb1.J0148 as tb1_J0148"
        s = s + ",tb1.J0149 as tb1_J0149"
        s = s + ",tb1.J0151 as tb1_J0151"
        s = s + ",tb1.J0152 as tb1_J0152"
        s = s + ",tb1.J0161 as tb1_J0161"
        s = s + ",tb1.J0162 as tb1_J0162"
        s = s + ",tb1.J0163 as tb1_J0163"
        s = s + ",tb1.J0165 as tb1_J0165"
        s = s + ",tb1.J0166 as tb1_J0166"
        s = s + ",tb1.J0167 as tb1_J0167"
        s = s + ",tb1.J0168 as tb1_J0168"
        s = s + ",tb1.J0169 as tb1_J0169"
        s = s + ",tb1.J0171 as tb1_J0171"
        s = s + ",tb1.J0172 as tb1_J0172"
        s = s + ",tb1.J0173 as tb1_J0173"
        s = s + ",tb1.J0175 as tb1_J0175"
        s = s + ",tb1.J0176 as tb1_J0176"
        s = s + ",tb1.J0177 as tb1_J0177"
        s = s + ",tb1.J0178 as tb1_J0178"
        s = s + ",tb1.J0179 as tb1_J0179"
        s = s + ",tb1.J0181 as tb1_J0181"
        s = s + ",tb1.J0182 as tb1_J0182"
        s = s + ",tb1.J0191 as tb1_J0191"
        s = s + ",tb1.J0192 as tb1_J0192"
        s = s + ",tb1.J0193 as tb1_J0193"
        ' J0001 comes after J0193 in the list, so the column order of the result is not sorted by
        ' field number.
        s = s + ",tb1.J0001 as tb1_J0001"

        ' Each Wareki column is a constant string worked out once in VB, not per row. It is the
        ' era text that cm.GetWareki returns for gﾈﾝﾄﾞ shifted by whole years, with spaces
        ' removed, then wrapped in single quotes as an SQL literal. Wareki1 to Wareki5 add 1 to 5
        ' years.
        s = s + ",'" + cm.GetWareki(CStr(gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki"
        s = s + ",'" + cm.GetWareki(CStr(DateAdd("yyyy", 1, gﾈﾝﾄﾞ))).Replace(" ", "") + "' as Wareki1"
        s = s + ",'" + cm.GetWareki(CStr(DateAdd("yyyy", 2, gﾈﾝﾄﾞ))).Replace(" ", "") + "' as Wareki2"
        s = s + ",'" + cm.GetWareki(CStr(DateAdd("yyyy", 3, gﾈﾝﾄﾞ))).Replace(" ", "") + "' as Wareki3"
        s = s + ",'" + cm.GetWareki(CStr(DateAdd("yyyy", 4, gﾈﾝﾄﾞ))).Replace(" ", "") + "' as Wareki4"
        s = s + ",'" + cm.GetWareki(CStr(DateAdd("yyyy", 5, gﾈﾝﾄﾞ))).Replace(" ", "") + "' as Wareki5"
        ' The 0-prefixed names go backwards: Wareki01 is one year before gﾈﾝﾄﾞ and Wareki05 is
        ' five years before.
        s = s + ",'" + cm.GetWareki(CStr(DateAdd("yyyy", -1, gﾈﾝﾄﾞ))).Replace(" ", "") + "' as Wareki01"
        s = s + ",'" + cm.GetWareki(CStr(DateAdd("yyyy", -2, gﾈﾝﾄﾞ))).Replace(" ", "") + "' as Wareki02"
        s = s + ",'" + cm.GetWareki(CStr(DateAdd("yyyy", -3, gﾈﾝﾄﾞ))).Replace(" ", "") + "' as Wareki03"
        s = s + ",'" + cm.GetWareki(CStr(DateAdd("yyyy", -4, gﾈﾝﾄﾞ))).Replace(" ", "") + "' as Wareki04"
        s = s + ",'" + cm.GetWareki(CStr(DateAdd("yyyy", -5, gﾈﾝﾄﾞ))).Replace(" ", "") + "' as Wareki05"

        ' These come from left joins, so they are NULL when tb1 has no matching insurer or
        ' prefecture row; the tb1 row is still returned.
        s = s + ", hm1.TNM as hm1_TNM"
        s = s + ", hm1.HNM as hm1_HNM"
        s = s + ", tm1.TNM as tm1_TNM"
        ' Shows oldhcd when it is greater than zero, otherwise hcd, as three zero-padded digits.
        ' FM stops to_char from adding a leading blank. For example, oldhcd 0 and hcd 7 give
        ' '007', and oldhcd 12 gives '012'. A NULL oldhcd fails the test, so hcd is used.
        s = s + ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        ' gm1, gm2 and gm3 hold the era name and start date covering gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and dtstuki
        ' respectively.
        s = s + ", gm1.GENGO as gm1_GENGO"
        s = s + ", gm1.SDATE as gm1_SDATE"
        s = s + ", gm2.GENGO as gm2_GENGO"
        s = s + ", gm2.SDATE as gm2_SDATE"
        s = s + ", gm3.GENGO as gm3_GENGO"
        s = s + ", gm3.SDATE as gm3_SDATE"

        ' VB gives And higher precedence than Or, so the test reads (1 to 299) Or 0 Or 999. For
        ' those numbers dtstuki is three months before gﾈﾝｹﾞﾂ; for any other number it is two
        ' months before. For example, with gﾈﾝｹﾞﾂ in month 6, number 150 gives month 3 and number
        ' 500 gives month 4. IIf returns Object, so CDate is needed under Option Strict.
        Dim dtstuki As DateTime = CDate(IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999), DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ)))
        ' stuki is sent as CStr text, which follows the current culture's date format, while the
        ' GENGO joins below use yyyyMMdd.
        s = s + ",'" + CStr(dtstuki) + "' as stuki"

        s = s + " from JISY0833公 as tb1"
        ' The insurer join matches on both TCD and HCD. Because the filter below fixes HCD at 999,
        ' hm1 is always the insurer row with code 999.
        s = s + " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        s = s + " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' None of the three GENGO joins refers to tb1. Each one picks the era rows whose SDATE to
        ' EDATE range contains the given date, compared as yyyyMMdd text. Every tb1 row therefore
        ' gets the same era columns. If no range contains the date, the columns are NULL; if two
        ' ranges overlap it, every row is repeated.
        s = s + " left join GENGO as gm1 on gm1.SDATE <= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "' AND gm1.EDATE >= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "'"
        s = s + " left join GENGO as gm2 on gm2.SDATE <= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "' AND gm2.EDATE >= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "'"
        s = s + " left join GENGO as gm3 on gm3.SDATE <= '" + dtstuki.ToString("yyyyMMdd") + "' AND gm3.EDATE >= '" + dtstuki.ToString("yyyyMMdd") + "'"

        ' NENDO is compared with the string CStr makes from the date gﾈﾝﾄﾞ, so a row is found only
        ' when the stored text matches that format exactly.
        s = s + "  where tb1.NENDO =  '" + CStr(gﾈﾝﾄﾞ) + "' "
        ' The prefecture number is written unquoted, so TCD is compared as a number.
        s = s + " and  tb1.TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' Only the rows for code 999 are printed, whatever gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ holds; that value only
        ' steers dtstuki.
        s = s + " and  tb1.HCD = 999"
        s = s + " ORDER BY tb1.hcd "
        s = s + ";"

        ' Only the PrintExec call is inside Try. An exception raised earlier, while building the
        ' query (for example from cm.GetWareki), reaches the caller without the report name.
        Try
            If PrintExec("J07036公印", s) = True Then
                flg = True
            End If
            Return flg
        Catch ex As Exception
            ' The report name and the message are joined with no separator. The original exception
            ' is kept as InnerException.
            Throw New Exception("J07036公印" & ex.Message, ex)
        End Try


    End Function


    ''' <summary>
    ''' Works like J07036公印_Print, but reads JISY0814公, also selects J0063 and J0123, and passes the
    ''' name J07041公印. Every other column, join and filter is the same, so a change to the shared
    ''' parts has to be made in both methods.
    ''' </summary>
    Function J07041公印_Print() As Boolean


        ' Stays False unless PrintExec reports success.
        Dim flg As Boolean = False

        Dim s As String = ""
        s = "select "
        s = s + " tb1.NENDO as tb1_NENDO"
        s = s + ",tb1.TCD as tb1_TCD"
        s = s + ",tb1.J0011 as tb1_J0011"
        s = s + ",tb1.J0012 as tb1_J0012"
        s = s + ",tb1.J0013 as tb1_J0013"
        s = s + ",tb1.J0015 as tb1_J0015"
        s = s + ",tb1.J0016 as tb1_J0016"
        s = s + ",tb1.J0017 as tb1_J0017"
        s = s + ",tb1.J0018 as tb1_J0018"
        s = s + ",tb1.J0019 as tb1_J0019"
        s = s + ",tb1.J0021 as tb1_J0021"
        s = s + ",tb1.J0022 as tb1_J0022"
        s = s + ",tb1.J0023 as tb1_J0023"
        s = s + ",tb1.J0025 as tb1_J0025"
        s = s + ",tb1.J0026 as tb1_J0026"
        s = s + ",tb1.J0027 as tb1_J0027"
        s = s + ",tb1.J0028 as tb1_J0028"
        s = s + ",tb1.J0029 as tb1_J0029"
        s = s + ",tb1.J0031 as tb1_J0031"
        s = s + ",tb1.J0032 as tb1_J0032"
        s = s + ",tb1.J0033 as tb1_J0033"
        s = s + ",tb1.J0035 as tb1_J0035"
        s = s + ",tb1.J0036 as tb1_J0036"
        s = s + ",tb1.J0037 as tb1_J0037"
        s = s + ",tb1.J0038 as tb1_J0038"
        s = s + ",tb1.J0039 as tb1_J0039"
        s = s + ",tb1.J0041 as tb1_J0041"
        s = s + ",tb1.J0042 as tb1_J0042"
        s = s + ",tb1.J0043 as tb1_J0043"
        s = s + ",tb1.J0045 as tb1_J0045"
        s = s + ",tb1.J0046 as tb1_J0046"
        s = s + ",tb1.J0047 as tb1_J0047"
        s = s + ",tb1.J0048 as tb1_J0048"
        s = s + ",tb1.J0049 as tb1_J0049"
        s = s + ",tb1.J0051 as tb1_J0051"
        s = s + ",tb1.J0052 as tb1_J0052"
        s = s + ",tb1.J0053 as tb1_J0053"
        s = s + ",tb1.J0055 as tb1_J0055"
        s = s + ",tb1.J0056 as tb1_J0056"
        s = s + ",tb1.J0057 as tb1_J0057"
        s = s + ",tb1.J0058 as tb1_J0058"
        s = s + ",tb1.J0059 as tb1_J0059"
        s = s + ",tb1.J0061 as tb1_J0061"
        s = s + ",tb1.J0062 as tb1_J0062"
        s = s + ",tb1.J0071 as tb1_J0071"
        s = s + ",tb1.J0072 as tb1_J0072"
        s = s + ",tb1.J0073 as tb1_J0073"
        s = s + ",tb1.J0075 as tb1_J0075"
        s = s + ",tb1.J0076 as tb1_J0076"
        s = s + ",tb1.J0078 as tb1_J0078"
        s = s + ",tb1.J0079 as tb1_J0079"
        s = s + ",tb1.J0081 as tb1_J0081"
        s = s + ",tb1.J0082 as tb1_J0082"
        s = s + ",tb1.J0083 as tb1_J0083"
        s = s + ",tb1.J0085 as tb1_J0085"
        s = s + ",tb1.J0086 as tb1_J0086"
        s = s + ",tb1.J0088 as tb1_J0088"
        s = s + ",tb1.J0089 as tb1_J0089"
        s = s + ",tb1.J0091 as tb1_J0091"
        s = s + ",tb1.J0092 as tb1_J0092"
        s = s + ",tb1.J0093 as tb1_J0093"
        s = s + ",tb1.J0095 as tb1_J0095"
        s = s + ",tb1.J0096 as tb1_J0096"
        s = s + ",tb1.J0098 as tb1_J0098"
        s = s + ",tb1.J0099 as tb1_J0099"
        s = s + ",tb1.J0101 as tb1_J0101"
        s = s + ",tb1.J0102 as tb1_J0102"
        s = s + ",tb1.J0103 as tb1_J0103"
        s = s + ",tb1.J0105 as tb1_J0105"
        s = s + ",tb1.J0106 as tb1_J0106"
        s = s + ",tb1.J0108 as tb1_J0108"
        s = s + ",tb1.J0109 as tb1_J0109"
        s = s + ",tb1.J0111 as tb1_J0111"
        s = s + ",tb1.J0112 as tb1_J0112"
        s = s + ",tb1.J0113 as tb1_J0113"
        s = s + ",tb1.J0115 as tb1_J0115"
        s = s + ",tb1.J0116 as tb1_J0116"
        s = s + ",tb1.J0118 as tb1_J0118"
        s = s + ",tb1.J0119 as tb1_J0119"
        s = s + ",tb1.J0121 as tb1_J0121"
        s = s + ",tb1.J0122 as tb1_J0122"
        s = s + ",tb1.J0131 as tb1_J0131"
        s = s + ",tb1.J0132 as tb1_J0132"
        s = s + ",tb1.J0133 as tb1_J0133"
        s = s + ",tb1.J0135 as tb1_J0135"
        s = s + ",tb1.J0136 as tb1_J0136"
        s = s + ",tb1.J0137 as tb1_J0137"
        s = s + ",tb1.J0138 as tb1_J0138"
        s = s + ",tb1.J0139 as tb1_J0139"
        s = s + ",tb1.J0141 as tb1_J0141"
        s = s + ",tb1.J0142 as tb1_J0142"
        s = s + ",tb1.J0143 as tb1_J0143"
        s = s + ",tb1.J0145 as tb1_J0145"
        s = s + ",tb1.J0146 as tb1_J0146"
        s = s + ",tb1.J0147 as tb1_J0147"
        s = s + ",tb1.J0148 as tb1_J0148"
        s = s + ",tb1.J0149 as tb1_J0149"
        s = s + ",tb1.J0151 as tb1_J0151"
        s = s + ",tb1.J0152 as tb1_J0152"
        s = s + ",tb1.J0161 as tb1_J0161"
        s = s + ",tb1.J0162 as tb1_J0162"
        s = s + ",tb1.J0163 as tb1_J0163"
        s = s + ",tb1.J0165 as tb1_J0165"
        s = s + ",tb1.J0166 as tb1_J0166"
        s = s + ",tb1.J0167 as tb1_J0167"
        s = s + ",tb1.J0168 as tb1_J0168"
        s = s + ",tb1.J0169 as tb1_J0169"
        s = s + ",tb1.J0171 as tb1_J0171"
        s = s + ",tb1.J0172 as tb1_J0172"
        s = s + ",tb1.J0173 as tb1_J0173"
        s = s + ",tb1.J0175 as tb1_J0175"
        s = s + ",tb1.J0176 as tb1_J0176"
        s = s + ",tb1.J0177 as tb1_J0177"
        s = s + ",tb1.J0178 as tb1_J0178"
        s = s + ",tb1.J0179 as tb1_J0179"
        s = s + ",tb1.J0181 as tb1_J0181"
        s = s + ",tb1.J0182 as tb1_J0182"
        s = s + ",tb1.J0191 as tb1_J0191"
        s = s + ",tb1.J0192 as tb1_J0192"
        s = s + ",tb1.J0193 as tb1_J0193"
        s = s + ",tb1.J0001 as tb1_J0001"
        ' These two columns are selected only here; the J07036 query has no J0063 or J0123.
        s = s + ",tb1.J0063 as tb1_J0063"
        s = s + ",tb1.J0123 as tb1_J0123"

        ' The same eleven era strings as in the first method: the year of gﾈﾝﾄﾞ, then 1 to 5 years
        ' after it and 1 to 5 years before it.
        s = s + ",'" + cm.GetWareki(CStr(gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki"
        s = s + ",'" + cm.GetWareki(CStr(DateAdd("yyyy", 1, gﾈﾝﾄﾞ))).Replace(" ", "") + "' as Wareki1"
        s = s + ",'" + cm.GetWareki(CStr(DateAdd("yyyy", 2, gﾈﾝﾄﾞ))).Replace(" ", "") + "' as Wareki2"
        s = s + ",'" + cm.GetWareki(CStr(DateAdd("yyyy", 3, gﾈﾝﾄﾞ))).Replace(" ", "") + "' as Wareki3"
        s = s + ",'" + cm.GetWareki(CStr(DateAdd("yyyy", 4, gﾈﾝﾄﾞ))).Replace(" ", "") + "' as Wareki4"
        s = s + ",'" + cm.GetWareki(CStr(DateAdd("yyyy", 5, gﾈﾝﾄﾞ))).Replace(" ", "") + "' as Wareki5"
        s = s + ",'" + cm.GetWareki(CStr(DateAdd("yyyy", -1, gﾈﾝﾄﾞ))).Replace(" ", "") + "' as Wareki01"
        s = s + ",'" + cm.GetWareki(CStr(DateAdd("yyyy", -2, gﾈﾝﾄﾞ))).Replace(" ", "") + "' as Wareki02"
        s = s + ",'" + cm.GetWareki(CStr(DateAdd("yyyy", -3, gﾈﾝﾄﾞ))).Replace(" ", "") + "' as Wareki03"
        s = s + ",'" + cm.GetWareki(CStr(DateAdd("yyyy", -4, gﾈﾝﾄﾞ))).Replace(" ", "") + "' as Wareki04"
        s = s + ",'" + cm.GetWareki(CStr(DateAdd("yyyy", -5, gﾈﾝﾄﾞ))).Replace(" ", "") + "' as Wareki05"

        s = s + ", hm1.TNM as hm1_TNM"
        s = s + ", hm1.HNM as hm1_HNM"
        s = s + ", tm1.TNM as tm1_TNM"
        ' Shows oldhcd when it is positive, else hcd, padded to three digits. Because of the
        ' filter below, this is always the display code of insurer 999.
        s = s + ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        s = s + ", gm1.GENGO as gm1_GENGO"
        s = s + ", gm1.SDATE as gm1_SDATE"
        s = s + ", gm2.GENGO as gm2_GENGO"
        s = s + ", gm2.SDATE as gm2_SDATE"
        s = s + ", gm3.GENGO as gm3_GENGO"
        s = s + ", gm3.SDATE as gm3_SDATE"

        ' The same rule as above: three months back for 0, 1 to 299 or 999, otherwise two months
        ' back. The result also drives the gm3 era join.
        Dim dtstuki As DateTime = CDate(IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999), DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ)))
        s = s + ",'" + CStr(dtstuki) + "' as stuki"

        ' Apart from the column list, the only difference from the J07036 query is this source
        ' table.
        s = s + " from JISY0814公 as tb1"
        s = s + " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        s = s + " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Era rows are chosen by the date ranges that contain gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and dtstuki,
        ' independently of tb1. This assumes at most one range covers each date.
        s = s + " left join GENGO as gm1 on gm1.SDATE <= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "' AND gm1.EDATE >= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "'"
        s = s + " left join GENGO as gm2 on gm2.SDATE <= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "' AND gm2.EDATE >= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "'"
        s = s + " left join GENGO as gm3 on gm3.SDATE <= '" + dtstuki.ToString("yyyyMMdd") + "' AND gm3.EDATE >= '" + dtstuki.ToString("yyyyMMdd") + "'"

        ' NENDO must equal the CStr text of gﾈﾝﾄﾞ, as in the first method.
        s = s + "  where tb1.NENDO =  '" + CStr(gﾈﾝﾄﾞ) + "' "
        s = s + " and  tb1.TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' Fixes HCD at 999, so ORDER BY hcd sorts rows that all share one value.
        s = s + " and  tb1.HCD = 999"
        s = s + " ORDER BY tb1.hcd "
        s = s + ";"

        ' Only PrintExec is guarded; errors raised while building the query are not prefixed with
        ' the report name.
        Try
            If PrintExec("J07041公印", s) = True Then
                flg = True
            End If
            Return flg
        Catch ex As Exception
            ' Prefixes J07041公印 to the message with no separator and keeps the cause as
            ' InnerException.
            Throw New Exception("J07041公印" & ex.Message, ex)
        End Try


    End Function

End Class
