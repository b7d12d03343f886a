' Builds and runs two report queries that differ only in their source table and the report name
' passed on. Each method concatenates one SELECT statement and hands it to PrintExec with a report
' name. Each query reads the tb1 rows for year gﾈﾝﾄﾞ, prefecture gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and HCD 999. It
' adds insurer and prefecture names, three GENGO rows matched by date, and eleven literal columns
' of cm.GetWareki text for gﾈﾝﾄﾞ and the five years on either side. Every value is spliced into
' the SQL text when it is built, so the globals gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
' must hold the wanted values before either method is called.
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Prints report J07043公印 from table JISY093公 and returns True only when PrintExec reports
    ''' success; any exception comes back rewrapped with the report name in front.
    ''' </summary>
    Public Function J07043公印_Print() As Boolean
        ' The result starts as False, so a False return from PrintExec leaves False as the answer
        ' without any extra branch.
        J07043公印_Print = False

        Dim rstDAT As DataTable
        Dim SQLSTM As String = ""

        ' Every tb1 column gets a tb1_ alias, which keeps it apart from the hm1_, tm1_ and gm*_
        ' columns selected from the joined tables further down.
        SQLSTM = "select "
        SQLSTM = SQLSTM & " tb1.NENDO as tb1_NENDO"
        SQLSTM = SQLSTM & ",tb1.TCD as tb1_TCD"
        SQLSTM = SQLSTM & ",tb1.J0011 as tb1_J0011"
        SQLSTM = SQLSTM & ",tb1.J0012 as tb1_J0012"
        SQLSTM = SQLSTM & ",tb1.J0013 as tb1_J0013"
        SQLSTM = SQLSTM & ",tb1.J0015 as tb1_J0015"
        SQLSTM = SQLSTM & ",tb1.J0016 as tb1_J0016"
        SQLSTM = SQLSTM & ",tb1.J0017 as tb1_J0017"
        SQLSTM = SQLSTM & ",tb1.J0018 as tb1_J0018"
        SQLSTM = SQLSTM & ",tb1.J0019 as tb1_J0019"
        SQLSTM = SQLSTM & ",tb1.J0021 as tb1_J0021"
        SQLSTM = SQLSTM & ",tb1.J0022 as tb1_J0022"
        SQLSTM = SQLSTM & ",tb1.J0023 as tb1_J0023"
        SQLSTM = SQLSTM & ",tb1.J0025 as tb1_J0025"
        SQLSTM = SQLSTM & ",tb1.J0026 as tb1_J0026"
        SQLSTM = SQLSTM & ",tb1.J0027 as tb1_J0027"
        SQLSTM = SQLSTM & ",tb1.J0028 as tb1_J0028"
        SQLSTM = SQLSTM & ",tb1.J0029 as tb1_J0029"
        SQLSTM = SQLSTM & ",tb1.J0031 as tb1_J0031"
        SQLSTM = SQLSTM & ",tb1.J0032 as tb1_J0032"
        SQLSTM = SQLSTM & ",tb1.J0033 as tb1_J0033"
        SQLSTM = SQLSTM & ",tb1.J0035 as tb1_J0035"
        SQLSTM = SQLSTM & ",tb1.J0036 as tb1_J0036"
        SQLSTM = SQLSTM & ",tb1.J0037 as tb1_J0037"
        SQLSTM = SQLSTM & ",tb1.J0038 as tb1_J0038"
        SQLSTM = SQLSTM & ",tb1.J0039 as tb1_J0039"
        SQLSTM = SQLSTM & ",tb1.J0041 as tb1_J0041"
        SQLSTM = SQLSTM & ",tb1.J0042 as tb1_J0042"
        SQLSTM = SQLSTM & ",tb1.J0043 as tb1_J0043"
        SQLSTM = SQLSTM & ",tb1.J0045 as tb1_J0045"
        SQLSTM = SQLSTM & ",tb1.J0046 as tb1_J0046"
        SQLSTM = SQLSTM & ",tb1.J0047 as tb1_J0047"
        SQLSTM = SQLSTM & ",tb1.J0048 as tb1_J0048"
        SQLSTM = SQLSTM & ",tb1.J0049 as tb1_J0049"
        SQLSTM = SQLSTM & ",tb1.J0051 as tb1_J0051"
        SQLSTM = SQLSTM & ",tb1.J0052 as tb1_J0052"
        SQLSTM = SQLSTM & ",tb1.J0053 as tb1_J0053"
        SQLSTM = SQLSTM & ",tb1.J0055 as tb1_J0055"
        SQLSTM = SQLSTM & ",tb1.J0056 as tb1_J0056"
        SQLSTM = SQLSTM & ",tb1.J0057 as tb1_J0057"
        SQLSTM = SQLSTM & ",tb1.J0058 as tb1_J0058"
        SQLSTM = SQLSTM & ",tb1.J0059 as tb1_J0059"
        SQLSTM = SQLSTM & ",tb1.J0061 as tb1_J0061"
        SQLSTM = SQLSTM & ",tb1.J0062 as tb1_J0062"
        SQLSTM = SQLSTM & ",tb1.J0071 as tb1_J0071"
        SQLSTM = SQLSTM & ",tb1.J0072 as tb1_J0072"
        SQLSTM = SQLSTM & ",tb1.J0073 as tb1_J0073"
        SQLSTM = SQLSTM & ",tb1.J0075 as tb1_J0075"
        SQLSTM = SQLSTM & ",tb1.J0076 as tb1_J0076"
        SQLSTM = SQLSTM & ",tb1.J0078 as tb1_J0078"
        SQLSTM = SQLSTM & ",tb1.J0079 as tb1_J0079"
        SQLSTM = SQLSTM & ",tb1.J0081 as tb1_J0081"
        SQLSTM = SQLSTM & ",tb1.J0082 as tb1_J0082"
        SQLSTM = SQLSTM & ",tb1.J0083 as tb1_J0083"
        SQLSTM = SQLSTM & ",tb1.J0085 as tb1_J0085"
        SQLSTM = SQLSTM & ",tb1.J0086 as tb1_J0086"
        SQLSTM = SQLSTM & ",tb1.J0088 as tb1_J0088"
        SQLSTM = SQLSTM & ",tb1.J0089 as tb1_J0089"
        SQLSTM = SQLSTM & ",tb1.J0091 as tb1_J0091"
        SQLSTM = SQLSTM & ",tb1.J0092 as tb1_J0092"
        SQLSTM = SQLSTM & ",tb1.J0093 as tb1_J0093"
        SQLSTM = SQLSTM & ",tb1.J0095 as tb1_J0095"
        SQLSTM = SQLSTM & ",tb1.J0096 as tb1_J0096"
        SQLSTM = SQLSTM & ",tb1.J0098 as tb1_J0098"
        SQLSTM = SQLSTM & ",tb1.J0099 as tb1_J0099"
        SQLSTM = SQLSTM & ",tb1.J0101 as tb1_J0101"
        SQLSTM = SQLSTM & ",tb1.J0102 as tb1_J0102"
        SQLSTM = SQLSTM & ",tb1.J0103 as tb1_J0103"
        SQLSTM = SQLSTM & ",tb1.J0105 as tb1_J0105"
        SQLSTM = SQLSTM & ",tb1.J0106 as tb1_J0106"
        SQLSTM = SQLSTM & ",tb1.J0108 as tb1_J0108"
        SQLSTM = SQLSTM & ",tb1.J0109 as tb1_J0109"
        SQLSTM = SQLSTM & ",tb1.J0111 as tb1_J0111"
        SQLSTM = SQLSTM & ",tb1.J0112 as tb1_J0112"
        SQLSTM = SQLSTM & ",tb1.J0113 as tb1_J0113"
        SQLSTM = SQLSTM & ",tb1.J0115 as tb1_J0115"
        SQLSTM = SQLSTM & ",tb1.J0116 as tb1_J0116"
        SQLSTM = SQLSTM & ",tb1.J0118 as tb1_J0118"
        SQLSTM = SQLSTM & ",tb1.J0119 as tb1_J0119"
        SQLSTM = SQLSTM & ",tb1.J0121 as tb1_J0121"
        SQLSTM = SQLSTM & ",tb1.J0122 as tb1_J0122"
        SQLSTM = SQLSTM & ",tb1.J0131 as tb1_J0131"
        SQLSTM = SQLSTM & ",tb1.J0132 as tb1_J0132"
        SQLSTM = SQLSTM & ",tb1.J0133 as tb1_J0133"
        SQLSTM = SQLSTM & ",tb1.J0135 as tb1_J0135"
        SQLSTM = SQLSTM & ",tb1.J0136 as tb1_J0136"
        SQLSTM = SQLSTM & ",tb1.J0137 as tb1_J0137"
        SQLSTM = SQLSTM & ",tb1.J0138 as tb1_J0138"
        SQLSTM = SQLSTM & ",tb1.J0139 as tb1_J0139"
        SQLSTM = SQLSTM & ",tb1.J0141 as tb1_J0141"
        SQLSTM = SQLSTM & ",tb1.J0142 as tb1_J0142"
        SQLSTM = SQLSTM & ",tb1.J0143 as tb1_J0143"
        SQLSTM = SQLSTM & ",tb1.J0145 as tb1_J0145"
        SQLSTM = SQLSTM & ",tb1.J0146 as tb1_J0146"
        SQLSTM = SQLSTM & ",tb1.J0147 as tb1_J0147"
        SQLSTM = SQLSTM & ",tb1.J0148 as tb1_J0148"
        SQLSTM = SQLSTM & ",tb1.J0149 as tb1_J0149"
        SQLSTM = SQLSTM & ",tb1.J0151 as tb1_J0151"
        SQLSTM = SQLSTM & ",tb1.J0152 as tb1_J0152"
        SQLSTM = SQLSTM & ",tb1.J0161 as tb1_J0161"
        SQLSTM = SQLSTM & ",tb1.J0162 as tb1_J0162"
        SQLSTM = SQLSTM & ",tb1.J0163 as tb1_J0163"
        SQLSTM = SQLSTM & ",tb1.J0165 as tb1_J0165"
        SQLSTM = SQLSTM & ",tb1.J0166 as tb1_J0166"
        SQLSTM = SQLSTM & ",tb1.J0167 as tb1_J0167"
        SQLSTM = SQLSTM & ",tb1.J0168 as tb1_J0168"
        SQLSTM = SQLSTM & ",tb1.J0169 as tb1_J0169"
        SQLSTM = SQLSTM & ",tb1.J0171 as tb1_J0171"
        SQLSTM = SQLSTM & ",tb1.J0172 as tb1_J0172"
        SQLSTM = SQLSTM & ",tb1.J0173 as tb1_J0173"
        SQLSTM = SQLSTM & ",tb1.J0175 as tb1_J0175"
        SQLSTM = SQLSTM & ",tb1.J0176 as tb1_J0176"
        SQLSTM = SQLSTM & ",tb1.J0177 as tb1_J0177"
        SQLSTM = SQLSTM & ",tb1.J0178 as tb1_J0178"
        SQLSTM = SQLSTM & ",tb1.J0179 as tb1_J0179"
        SQLSTM = SQLSTM & ",tb1.J0181 as tb1_J0181"
        SQLSTM = SQLSTM & ",tb1.J0182 as tb1_J0182"
        SQLSTM = SQLSTM & ",tb1.J0191 as tb1_J0191"
        SQLSTM = SQLSTM & ",tb1.J0192 as tb1_J0192"
        SQLSTM = SQLSTM & ",tb1.J0193 as tb1_J0193"
        SQLSTM = SQLSTM & ",tb1.J0001 as tb1_J0001"

        ' Each Wareki column is a constant string built on the .NET side: cm.GetWareki's text for
        ' the date, with every space removed, wrapped in single quotes so every result row carries
        ' the same value.
        SQLSTM = SQLSTM & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        ' Wareki1 to Wareki5 take gﾈﾝﾄﾞ moved forward 1 to 5 years by DateAdd; for example, gﾈﾝﾄﾞ
        ' of 2020-04-01 gives Wareki2 from 2022-04-01.
        SQLSTM = SQLSTM & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        SQLSTM = SQLSTM & ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        SQLSTM = SQLSTM & ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        SQLSTM = SQLSTM & ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        SQLSTM = SQLSTM & ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"

        ' Wareki01 to Wareki05 are the backward counterparts; with gﾈﾝﾄﾞ of 2020-04-01, Wareki03
        ' is built from 2017-04-01.
        SQLSTM = SQLSTM & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        SQLSTM = SQLSTM & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        SQLSTM = SQLSTM & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        SQLSTM = SQLSTM & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        SQLSTM = SQLSTM & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        ' hm1 and tm1 come from left joins, so these name columns are NULL when tb1 has no
        ' matching master row.
        SQLSTM = SQLSTM & ", hm1.TNM as hm1_TNM"
        SQLSTM = SQLSTM & ", hm1.HNM as hm1_HNM"
        SQLSTM = SQLSTM & ", tm1.TNM as tm1_TNM"
        ' Prints the insurer code as exactly three zero-padded digits, with no leading sign space
        ' because of the FM prefix. oldhcd is used when it is above zero, otherwise hcd: oldhcd 12
        ' gives "012", while oldhcd 0 with hcd 7 gives "007". With no hm1 match the result is
        ' NULL.
        SQLSTM = SQLSTM & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ' gm1, gm2 and gm3 are the GENGO rows whose date range covers gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and stuki
        ' respectively; their GENGO and SDATE are returned side by side for the report.
        SQLSTM = SQLSTM & ", gm1.GENGO as gm1_GENGO"
        SQLSTM = SQLSTM & ", gm1.SDATE as gm1_SDATE"
        SQLSTM = SQLSTM & ", gm2.GENGO as gm2_GENGO"
        SQLSTM = SQLSTM & ", gm2.SDATE as gm2_SDATE"
        SQLSTM = SQLSTM & ", gm3.GENGO as gm3_GENGO"
        SQLSTM = SQLSTM & ", gm3.SDATE as gm3_SDATE"

        Dim stuki As Date
        ' stuki is gﾈﾝｹﾞﾂ moved back three months when gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 0, 999 or in 1..299, and
        ' back two months for any other value. For example, with gﾈﾝｹﾞﾂ 2021-06-01, insurer 150
        ' gives 2021-03-01 and insurer 300 gives 2021-04-01. IIf evaluates both DateAdd calls and
        ' returns Object, which is converted back to Date on assignment.
        stuki = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' Here stuki is concatenated with VB's default Date-to-String conversion, so the text of
        ' the stuki column follows the current culture's date format, unlike the yyyyMMdd form
        ' used in the GENGO join.
        SQLSTM = SQLSTM & ",'" & stuki & "' as stuki"

        ' tb1 drives the result; every other table is left-joined, so a filtered tb1 row is never
        ' dropped for lack of master data.
        SQLSTM = SQLSTM & " from JISY093公 as tb1"
        ' The insurer master is matched on both prefecture and insurer code; if it held duplicate
        ' TCD/HCD pairs, each tb1 row would be returned once per match.
        SQLSTM = SQLSTM & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        SQLSTM = SQLSTM & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Dates are compared as yyyyMMdd text, which orders the same way as the dates themselves,
        ' so SDATE and EDATE must be stored in that same eight-character form. If no era range
        ' covers the date, the gm columns are NULL. If ranges overlap, rows multiply.
        SQLSTM = SQLSTM & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        SQLSTM = SQLSTM & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        SQLSTM = SQLSTM & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        ' NENDO is compared with gﾈﾝﾄﾞ's default string conversion, not the yyyyMMdd form, so rows
        ' match only when NENDO is stored in that same culture-dependent date text.
        SQLSTM = SQLSTM & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        ' TCD is spliced in unquoted as a number, so the comparison is numeric.
        SQLSTM = SQLSTM & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Only the HCD 999 rows of the year and prefecture are read, so the ORDER BY on hcd below
        ' works within that one code.
        SQLSTM = SQLSTM & " and  tb1.HCD = 999"
        SQLSTM = SQLSTM & " ORDER BY tb1.hcd "
        ' The statement ends with its own semicolon before it is handed to PrintExec.
        SQLSTM = SQLSTM & ";"

        Try
            ' PrintExec receives the report name and the finished SQL text. Its Boolean result
            ' decides the return value: True sets the result to True, and False leaves the initial
            ' False.
            If PrintExec("J07043公印", SQLSTM) Then
                J07043公印_Print = True
            End If

        Catch ex As Exception
            ' The report name is prepended directly to the original message, with no separator,
            ' and the original exception is kept as InnerException so its stack trace survives the
            ' rethrow.
            Throw New Exception("J07043公印" & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Prints report J07045公印 with the same column list, joins, filters and return rules as
    ''' J07043公印_Print, but reads table JISY0824公.
    ''' </summary>
    Public Function J07045公印_Print() As Boolean
        ' As in the first method, False is the default that stands unless PrintExec succeeds.
        J07045公印_Print = False

        Dim rstDAT As DataTable
        Dim SQLSTM As String = ""

        ' The select list matches the J07043公印 query column for column, so both reports see the
        ' same aliases; a column change made to only one method makes the two results differ.
        SQLSTM = "select "
        SQLSTM = SQLSTM & " tb1.NENDO as tb1_NENDO"
        SQLSTM = SQLSTM & ",tb1.TCD as tb1_TCD"
        SQLSTM = SQLSTM & ",tb1.J0011 as tb1_J0011"
        SQLSTM = SQLSTM & ",tb1.J0012 as tb1_J0012"
        SQLSTM = SQLSTM & ",tb1.J0013 as tb1_J0013"
        SQLSTM = SQLSTM & ",tb1.J0015 as tb1_J0015"
        SQLSTM = SQLSTM & ",tb1.J0016 as tb1_J0016"
        SQLSTM = SQLSTM & ",tb1.J0017 as tb1_J0017"
        SQLSTM = SQLSTM & ",tb1.J0018 as tb1_J0018"
        SQLSTM = SQLSTM & ",tb1.J0019 as tb1_J0019"
        SQLSTM = SQLSTM & ",tb1.J0021 as tb1_J0021"
        SQLSTM = SQLSTM & ",tb1.J0022 as tb1_J0022"
        SQLSTM = SQLSTM & ",tb1.J0023 as tb1_J0023"
        SQLSTM = SQLSTM & ",tb1.J0025 as tb1_J0025"
        SQLSTM = SQLSTM & ",tb1.J0026 as tb1_J0026"
        SQLSTM = SQLSTM & ",tb1.J0027 as tb1_J0027"
        SQLSTM = SQLSTM & ",tb1.J0028 as tb1_J0028"
        SQLSTM = SQLSTM & ",tb1.J0029 as tb1_J0029"
        SQLSTM = SQLSTM & ",tb1.J0031 as tb1_J0031"
        SQLSTM = SQLSTM & ",tb1.J0032 as tb1_J0032"
        SQLSTM = SQLSTM & ",tb1.J0033 as tb1_J0033"
        SQLSTM = SQLSTM & ",tb1.J0035 as tb1_J0035"
        SQLSTM = SQLSTM & ",tb1.J0036 as tb1_J0036"
        SQLSTM = SQLSTM & ",tb1.J0037 as tb1_J0037"
        SQLSTM = SQLSTM & ",tb1.J0038 as tb1_J0038"
        SQLSTM = SQLSTM & ",tb1.J0039 as tb1_J0039"
        SQLSTM = SQLSTM & ",tb1.J0041 as tb1_J0041"
        SQLSTM = SQLSTM & ",tb1.J0042 as tb1_J0042"
        SQLSTM = SQLSTM & ",tb1.J0043 as tb1_J0043"
        SQLSTM = SQLSTM & ",tb1.J0045 as tb1_J0045"
        SQLSTM = SQLSTM & ",tb1.J0046 as tb1_J0046"
        SQLSTM = SQLSTM & ",tb1.J0047 as tb1_J0047"
        SQLSTM = SQLSTM & ",tb1.J0048 as tb1_J0048"
        SQLSTM = SQLSTM & ",tb1.J0049 as tb1_J0049"
        SQLSTM = SQLSTM & ",tb1.J0051 as tb1_J0051"
        SQLSTM = SQLSTM & ",tb1.J0052 as tb1_J0052"
        SQLSTM = SQLSTM & ",tb1.J0053 as tb1_J0053"
        SQLSTM = SQLSTM & ",tb1.J0055 as tb1_J0055"
        SQLSTM = SQLSTM & ",tb1.J0056 as tb1_J0056"
        SQLSTM = SQLSTM & ",tb1.J0057 as tb1_J0057"
        SQLSTM = SQLSTM & ",tb1.J0058 as tb1_J0058"
        SQLSTM = SQLSTM & ",tb1.J0059 as tb1_J0059"
        SQLSTM = SQLSTM & ",tb1.J0061 as tb1_J0061"
        SQLSTM = SQLSTM & ",tb1.J0062 as tb1_J0062"
        SQLSTM = SQLSTM & ",tb1.J0071 as tb1_J0071"
        SQLSTM = SQLSTM & ",tb1.J0072 as tb1_J0072"
        SQLSTM = SQLSTM & ",tb1.J0073 as tb1_J0073"
        SQLSTM = SQLSTM & ",tb1.J0075 as tb1_J0075"
        SQLSTM = SQLSTM & ",tb1.J0076 as tb1_J0076"
        SQLSTM = SQLSTM & ",tb1.J0078 as tb1_J0078"
        SQLSTM = SQLSTM & ",tb1.J0079 as tb1_J0079"
        SQLSTM = SQLSTM & ",tb1.J0081 as tb1_J0081"
        SQLSTM = SQLSTM & ",tb1.J0082 as tb1_J0082"
        SQLSTM = SQLSTM & ",tb1.J0083 as tb1_J0083"
        SQLSTM = SQLSTM & ",tb1.J0085 as tb1_J0085"
        SQLSTM = SQLSTM & ",tb1.J0086 as tb1_J0086"
        SQLSTM = SQLSTM & ",tb1.J0088 as tb1_J0088"
        SQLSTM = SQLSTM & ",tb1.J0089 as tb1_J0089"
        SQLSTM = SQLSTM & ",tb1.J0091 as tb1_J0091"
        SQLSTM = SQLSTM & ",tb1.J0092 as tb1_J0092"
        SQLSTM = SQLSTM & ",tb1.J0093 as tb1_J0093"
        SQLSTM = SQLSTM & ",tb1.J0095 as tb1_J0095"
        SQLSTM = SQLSTM & ",tb1.J0096 as tb1_J0096"
        SQLSTM = SQLSTM & ",tb1.J0098 as tb1_J0098"
        SQLSTM = SQLSTM & ",tb1.J0099 as tb1_J0099"
        SQLSTM = SQLSTM & ",tb1.J0101 as tb1_J0101"
        SQLSTM = SQLSTM & ",tb1.J0102 as tb1_J0102"
        SQLSTM = SQLSTM & ",tb1.J0103 as tb1_J0103"
        SQLSTM = SQLSTM & ",tb1.J0105 as tb1_J0105"
        SQLSTM = SQLSTM & ",tb1.J0106 as tb1_J0106"
        SQLSTM = SQLSTM & ",tb1.J0108 as tb1_J0108"
        SQLSTM = SQLSTM & ",tb1.J0109 as tb1_J0109"
        SQLSTM = SQLSTM & ",tb1.J0111 as tb1_J0111"
        SQLSTM = SQLSTM & ",tb1.J0112 as tb1_J0112"
        SQLSTM = SQLSTM & ",tb1.J0113 as tb1_J0113"
        SQLSTM = SQLSTM & ",tb1.J0115 as tb1_J0115"
        SQLSTM = SQLSTM & ",tb1.J0116 as tb1_J0116"
        SQLSTM = SQLSTM & ",tb1.J0118 as tb1_J0118"
        SQLSTM = SQLSTM & ",tb1.J0119 as tb1_J0119"
        SQLSTM = SQLSTM & ",tb1.J0121 as tb1_J0121"
        SQLSTM = SQLSTM & ",tb1.J0122 as tb1_J0122"
        SQLSTM = SQLSTM & ",tb1.J0131 as tb1_J0131"
        SQLSTM = SQLSTM & ",tb1.J0132 as tb1_J0132"
        SQLSTM = SQLSTM & ",tb1.J0133 as tb1_J0133"
        SQLSTM = SQLSTM & ",tb1.J0135 as tb1_J0135"
        SQLSTM = SQLSTM & ",tb1.J0136 as tb1_J0136"
        SQLSTM = SQLSTM & ",tb1.J0137 as tb1_J0137"
        SQLSTM = SQLSTM & ",tb1.J0138 as tb1_J0138"
        SQLSTM = SQLSTM & ",tb1.J0139 as tb1_J0139"
        SQLSTM = SQLSTM & ",tb1.J0141 as tb1_J0141"
        SQLSTM = SQLSTM & ",tb1.J0142 as tb1_J0142"
        SQLSTM = SQLSTM & ",tb1.J0143 as tb1_J0143"
        SQLSTM = SQLSTM & ",tb1.J0145 as tb1_J0145"
        SQLSTM = SQLSTM & ",tb1.J0146 as tb1_J0146"
        SQLSTM = SQLSTM & ",tb1.J0147 as tb1_J0147"
        SQLSTM = SQLSTM & ",tb1.J0148 as tb1_J0148"
        SQLSTM = SQLSTM & ",tb1.J0149 as tb1_J0149"
        SQLSTM = SQLSTM & ",tb1.J0151 as tb1_J0151"
        SQLSTM = SQLSTM & ",tb1.J0152 as tb1_J0152"
        SQLSTM = SQLSTM & ",tb1.J0161 as tb1_J0161"
        SQLSTM = SQLSTM & ",tb1.J0162 as tb1_J0162"
        SQLSTM = SQLSTM & ",tb1.J0163 as tb1_J0163"
        SQLSTM = SQLSTM & ",tb1.J0165 as tb1_J0165"
        SQLSTM = SQLSTM & ",tb1.J0166 as tb1_J0166"
        SQLSTM = SQLSTM & ",tb1.J0167 as tb1_J0167"
        SQLSTM = SQLSTM & ",tb1.J0168 as tb1_J0168"
        SQLSTM = SQLSTM & ",tb1.J0169 as tb1_J0169"
        SQLSTM = SQLSTM & ",tb1.J0171 as tb1_J0171"
        SQLSTM = SQLSTM & ",tb1.J0172 as tb1_J0172"
        SQLSTM = SQLSTM & ",tb1.J0173 as tb1_J0173"
        SQLSTM = SQLSTM & ",tb1.J0175 as tb1_J0175"
        SQLSTM = SQLSTM & ",tb1.J0176 as tb1_J0176"
        SQLSTM = SQLSTM & ",tb1.J0177 as tb1_J0177"
        SQLSTM = SQLSTM & ",tb1.J0178 as tb1_J0178"
        SQLSTM = SQLSTM & ",tb1.J0179 as tb1_J0179"
        SQLSTM = SQLSTM & ",tb1.J0181 as tb1_J0181"
        SQLSTM = SQLSTM & ",tb1.J0182 as tb1_J0182"
        SQLSTM = SQLSTM & ",tb1.J0191 as tb1_J0191"
        SQLSTM = SQLSTM & ",tb1.J0192 as tb1_J0192"
        SQLSTM = SQLSTM & ",tb1.J0193 as tb1_J0193"
        SQLSTM = SQLSTM & ",tb1.J0001 as tb1_J0001"

        ' These eleven constant columns use the same space-stripped cm.GetWareki text for gﾈﾝﾄﾞ
        ' shifted by -5 to +5 years.
        SQLSTM = SQLSTM & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        SQLSTM = SQLSTM & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        SQLSTM = SQLSTM & ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        SQLSTM = SQLSTM & ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        SQLSTM = SQLSTM & ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        SQLSTM = SQLSTM & ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"

        SQLSTM = SQLSTM & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        SQLSTM = SQLSTM & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        SQLSTM = SQLSTM & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        SQLSTM = SQLSTM & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        SQLSTM = SQLSTM & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        SQLSTM = SQLSTM & ", hm1.TNM as hm1_TNM"
        SQLSTM = SQLSTM & ", hm1.HNM as hm1_HNM"
        SQLSTM = SQLSTM & ", tm1.TNM as tm1_TNM"
        ' This uses the same three-digit insurer code rule: oldhcd when above zero, otherwise hcd.
        SQLSTM = SQLSTM & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        SQLSTM = SQLSTM & ", gm1.GENGO as gm1_GENGO"
        SQLSTM = SQLSTM & ", gm1.SDATE as gm1_SDATE"
        SQLSTM = SQLSTM & ", gm2.GENGO as gm2_GENGO"
        SQLSTM = SQLSTM & ", gm2.SDATE as gm2_SDATE"
        SQLSTM = SQLSTM & ", gm3.GENGO as gm3_GENGO"
        SQLSTM = SQLSTM & ", gm3.SDATE as gm3_SDATE"

        Dim stuki As Date
        ' The same three-or-two-month rule gives stuki: 0, 999 and 1..299 step back three months
        ' from gﾈﾝｹﾞﾂ, and every other insurer number steps back two.
        stuki = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        SQLSTM = SQLSTM & ",'" & stuki & "' as stuki"

        ' JISY0824公 is the only table that differs from the J07043公印 query; it must expose every
        ' tb1 column listed above or the statement fails when run.
        SQLSTM = SQLSTM & " from JISY0824公 as tb1"
        SQLSTM = SQLSTM & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        SQLSTM = SQLSTM & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        SQLSTM = SQLSTM & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        SQLSTM = SQLSTM & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' gm3 follows the computed stuki date, so a change to the month rule above also changes
        ' which era row is joined here.
        SQLSTM = SQLSTM & " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        ' This filter matches the first method: the year is compared as default date text, and the
        ' prefecture and HCD 999 are fixed.
        SQLSTM = SQLSTM & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        SQLSTM = SQLSTM & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        SQLSTM = SQLSTM & " and  tb1.HCD = 999"
        SQLSTM = SQLSTM & " ORDER BY tb1.hcd "
        SQLSTM = SQLSTM & ";"

        Try
            ' The report name J07045公印 goes to PrintExec with the finished SQL text, and its
            ' Boolean result again decides the return value.
            If PrintExec("J07045公印", SQLSTM) Then
                J07045公印_Print = True
            End If

        Catch ex As Exception
            ' Failures are rewrapped the same way, with J07045公印 placed before the original
            ' message and the original kept as the inner exception.
            Throw New Exception("J07045公印" & ex.Message, ex)
        End Try

    End Function

End Class
