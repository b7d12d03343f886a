' Exports rows of table JISY0933 to a CSV file at pPATH. JY07034CV builds one SELECT whose filter
' takes either a single HCD or every HCD whose 保険者マスタ row has SEL = 1, writes a quoted header
' line, then turns each reader row into one comma-joined line. The SELECT list, the header and the
' per-row appends run in the same order, so a column added to one must be added to the others at
' the same position. The writer is opened before the reader, and both are released in Finally,
' which also deletes a file with no data rows or else adds the row count to JISCNT. Option Strict
' Off lets the untyped reader values be concatenated, truncated with Fix and passed to
' Decimal.Parse without explicit casts.
Option Strict Off

Imports System.Data.Odbc
Imports System.IO

Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' Returns True once the file is complete; any failure inside the Try block is rethrown, so
    ''' callers see an exception rather than False. g選択 = 0 limits output to the HCD given by
    ''' pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, g選択 = 1 takes every HCD flagged SEL = 1, and any other value matches no rows.
    ''' pﾈﾝﾄﾞ is compared as text, while the two number strings pass through Val, so "12" and
    ''' "12abc" both give 12 and a non-numeric string gives 0.
    ''' </summary>
    Public Function JY07034CV(ByVal g選択 As Integer, ByVal pPATH As String, _
                     ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' DR starts as Nothing so Finally can tell whether the query ever returned a reader before
        ' disposing it.
        Dim DR As OdbcDataReader = Nothing
        Dim w_sql1 As String = ""
        Dim OUTbuf As String = ""
        ' OUTCNT counts data rows written; Finally uses it both to decide whether to delete the
        ' file and to add to JISCNT.
        Dim OUTCNT As Integer
        ' bANS is True only while the writer is open and has not been closed by the normal path,
        ' so Finally closes it exactly once.
        Dim bANS As Boolean
        Dim w_item1 As String
        bANS = False
        OUTCNT = 0

        'SQL文
        '保険情報（TABLE "JISY0933"）

        w_sql1 = "SELECT "
        ' Each column is aliased with a tb1_ prefix and the data loop reads it by that alias; the
        ' header and the data line must keep this same column order for the CSV columns to line
        ' up.
        w_sql1 = w_sql1 & " tb1.TCD As tb1_TCD"
        w_sql1 = w_sql1 & ",tb1.NENDO As tb1_NENDO"
        w_sql1 = w_sql1 & ",tb1.HCD As tb1_HCD"
        w_sql1 = w_sql1 & ",tb1.J0001 As tb1_J0001"
        w_sql1 = w_sql1 & ",tb1.J0011 As tb1_J0011"
        w_sql1 = w_sql1 & ",tb1.J0012 As tb1_J0012"
        w_sql1 = w_sql1 & ",tb1.J0013 As tb1_J0013"
        w_sql1 = w_sql1 & ",tb1.J0015 As tb1_J0015"
        w_sql1 = w_sql1 & ",tb1.J0016 As tb1_J0016"
        w_sql1 = w_sql1 & ",tb1.J0017 As tb1_J0017"
        w_sql1 = w_sql1 & ",tb1.J0018 As tb1_J0018"
        w_sql1 = w_sql1 & ",tb1.J0019 As tb1_J0019"
        w_sql1 = w_sql1 & ",tb1.J0021 As tb1_J0021"
        w_sql1 = w_sql1 & ",tb1.J0022 As tb1_J0022"
        w_sql1 = w_sql1 & ",tb1.J0023 As tb1_J0023"
        w_sql1 = w_sql1 & ",tb1.J0025 As tb1_J0025"
        w_sql1 = w_sql1 & ",tb1.J0026 As tb1_J0026"
        w_sql1 = w_sql1 & ",tb1.J0027 As tb1_J0027"
        w_sql1 = w_sql1 & ",tb1.J0028 As tb1_J0028"
        w_sql1 = w_sql1 & ",tb1.J0029 As tb1_J0029"
        w_sql1 = w_sql1 & ",tb1.J0031 As tb1_J0031"
        w_sql1 = w_sql1 & ",tb1.J0032 As tb1_J0032"
        w_sql1 = w_sql1 & ",tb1.J0033 As tb1_J0033"
        w_sql1 = w_sql1 & ",tb1.J0035 As tb1_J0035"
        w_sql1 = w_sql1 & ",tb1.J0036 As tb1_J0036"
        w_sql1 = w_sql1 & ",tb1.J0037 As tb1_J0037"
        w_sql1 = w_sql1 & ",tb1.J0038 As tb1_J0038"
        w_sql1 = w_sql1 & ",tb1.J0039 As tb1_J0039"
        w_sql1 = w_sql1 & ",tb1.J0041 As tb1_J0041"
        w_sql1 = w_sql1 & ",tb1.J0042 As tb1_J0042"
        w_sql1 = w_sql1 & ",tb1.J0043 As tb1_J0043"
        w_sql1 = w_sql1 & ",tb1.J0045 As tb1_J0045"
        w_sql1 = w_sql1 & ",tb1.J0046 As tb1_J0046"
        w_sql1 = w_sql1 & ",tb1.J0047 As tb1_J0047"
        w_sql1 = w_sql1 & ",tb1.J0048 As tb1_J0048"
        w_sql1 = w_sql1 & ",tb1.J0049 As tb1_J0049"
        w_sql1 = w_sql1 & ",tb1.J0051 As tb1_J0051"
        w_sql1 = w_sql1 & ",tb1.J0052 As tb1_J0052"
        w_sql1 = w_sql1 & ",tb1.J0053 As tb1_J0053"
        w_sql1 = w_sql1 & ",tb1.J0055 As tb1_J0055"
        w_sql1 = w_sql1 & ",tb1.J0056 As tb1_J0056"
        w_sql1 = w_sql1 & ",tb1.J0057 As tb1_J0057"
        w_sql1 = w_sql1 & ",tb1.J0058 As tb1_J0058"
        w_sql1 = w_sql1 & ",tb1.J0059 As tb1_J0059"
        w_sql1 = w_sql1 & ",tb1.J0061 As tb1_J0061"
        w_sql1 = w_sql1 & ",tb1.J0062 As tb1_J0062"
        w_sql1 = w_sql1 & ",tb1.J0071 As tb1_J0071"
        w_sql1 = w_sql1 & ",tb1.J0072 As tb1_J0072"
        w_sql1 = w_sql1 & ",tb1.J0073 As tb1_J0073"
        w_sql1 = w_sql1 & ",tb1.J0075 As tb1_J0075"
        w_sql1 = w_sql1 & ",tb1.J0076 As tb1_J0076"
        w_sql1 = w_sql1 & ",tb1.J0078 As tb1_J0078"
        w_sql1 = w_sql1 & ",tb1.J0079 As tb1_J0079"
        w_sql1 = w_sql1 & ",tb1.J0081 As tb1_J0081"
        w_sql1 = w_sql1 & ",tb1.J0082 As tb1_J0082"
        w_sql1 = w_sql1 & ",tb1.J0083 As tb1_J0083"
        w_sql1 = w_sql1 & ",tb1.J0085 As tb1_J0085"
        w_sql1 = w_sql1 & ",tb1.J0086 As tb1_J0086"
        w_sql1 = w_sql1 & ",tb1.J0088 As tb1_J0088"
        w_sql1 = w_sql1 & ",tb1.J0089 As tb1_J0089"
        w_sql1 = w_sql1 & ",tb1.J0091 As tb1_J0091"
        w_sql1 = w_sql1 & ",tb1.J0092 As tb1_J0092"
        w_sql1 = w_sql1 & ",tb1.J0093 As tb1_J0093"
        w_sql1 = w_sql1 & ",tb1.J0095 As tb1_J0095"
        w_sql1 = w_sql1 & ",tb1.J0096 As tb1_J0096"
        w_sql1 = w_sql1 & ",tb1.J0098 As tb1_J0098"
        w_sql1 = w_sql1 & ",tb1.J0099 As tb1_J0099"
        w_sql1 = w_sql1 & ",tb1.J0101 As tb1_J0101"
        w_sql1 = w_sql1 & ",tb1.J0102 As tb1_J0102"
        w_sql1 = w_sql1 & ",tb1.J0103 As tb1_J0103"
        w_sql1 = w_sql1 & ",tb1.J0105 As tb1_J0105"
        w_sql1 = w_sql1 & ",tb1.J0106 As tb1_J0106"
        w_sql1 = w_sql1 & ",tb1.J0108 As tb1_J0108"
        w_sql1 = w_sql1 & ",tb1.J0109 As tb1_J0109"
        w_sql1 = w_sql1 & ",tb1.J0111 As tb1_J0111"
        w_sql1 = w_sql1 & ",tb1.J0112 As tb1_J0112"
        w_sql1 = w_sql1 & ",tb1.J0113 As tb1_J0113"
        w_sql1 = w_sql1 & ",tb1.J0115 As tb1_J0115"
        w_sql1 = w_sql1 & ",tb1.J0116 As tb1_J0116"
        w_sql1 = w_sql1 & ",tb1.J0118 As tb1_J0118"
        w_sql1 = w_sql1 & ",tb1.J0119 As tb1_J0119"
        w_sql1 = w_sql1 & ",tb1.J0121 As tb1_J0121"
        w_sql1 = w_sql1 & ",tb1.J0122 As tb1_J0122"
        w_sql1 = w_sql1 & ",tb1.J0131 As tb1_J0131"
        w_sql1 = w_sql1 & ",tb1.J0132 As tb1_J0132"
        w_sql1 = w_sql1 & ",tb1.J0133 As tb1_J0133"
        w_sql1 = w_sql1 & ",tb1.J0135 As tb1_J0135"
        w_sql1 = w_sql1 & ",tb1.J0136 As tb1_J0136"
        w_sql1 = w_sql1 & ",tb1.J0137 As tb1_J0137"
        w_sql1 = w_sql1 & ",tb1.J0138 As tb1_J0138"
        w_sql1 = w_sql1 & ",tb1.J0139 As tb1_J0139"
        w_sql1 = w_sql1 & ",tb1.J0141 As tb1_J0141"
        w_sql1 = w_sql1 & ",tb1.J0142 As tb1_J0142"
        w_sql1 = w_sql1 & ",tb1.J0143 As tb1_J0143"
        w_sql1 = w_sql1 & ",tb1.J0145 As tb1_J0145"
        w_sql1 = w_sql1 & ",tb1.J0146 As tb1_J0146"
        w_sql1 = w_sql1 & ",tb1.J0147 As tb1_J0147"
        w_sql1 = w_sql1 & ",tb1.J0148 As tb1_J0148"
        w_sql1 = w_sql1 & ",tb1.J0149 As tb1_J0149"
        w_sql1 = w_sql1 & ",tb1.J0151 As tb1_J0151"
        w_sql1 = w_sql1 & ",tb1.J0152 As tb1_J0152"
        w_sql1 = w_sql1 & ",tb1.J0161 As tb1_J0161"
        w_sql1 = w_sql1 & ",tb1.J0162 As tb1_J0162"
        w_sql1 = w_sql1 & ",tb1.J0163 As tb1_J0163"
        w_sql1 = w_sql1 & ",tb1.J0165 As tb1_J0165"
        w_sql1 = w_sql1 & ",tb1.J0166 As tb1_J0166"
        w_sql1 = w_sql1 & ",tb1.J0167 As tb1_J0167"
        w_sql1 = w_sql1 & ",tb1.J0168 As tb1_J0168"
        w_sql1 = w_sql1 & ",tb1.J0169 As tb1_J0169"
        w_sql1 = w_sql1 & ",tb1.J0171 As tb1_J0171"
        w_sql1 = w_sql1 & ",tb1.J0172 As tb1_J0172"
        w_sql1 = w_sql1 & ",tb1.J0173 As tb1_J0173"
        w_sql1 = w_sql1 & ",tb1.J0175 As tb1_J0175"
        w_sql1 = w_sql1 & ",tb1.J0176 As tb1_J0176"
        w_sql1 = w_sql1 & ",tb1.J0177 As tb1_J0177"
        w_sql1 = w_sql1 & ",tb1.J0178 As tb1_J0178"
        w_sql1 = w_sql1 & ",tb1.J0179 As tb1_J0179"
        w_sql1 = w_sql1 & ",tb1.J0181 As tb1_J0181"
        w_sql1 = w_sql1 & ",tb1.J0182 As tb1_J0182"
        w_sql1 = w_sql1 & ",tb1.J0191 As tb1_J0191"
        w_sql1 = w_sql1 & ",tb1.J0192 As tb1_J0192"
        w_sql1 = w_sql1 & ",tb1.J0193 As tb1_J0193"

        ' The filter appended next quotes pﾈﾝﾄﾞ with its single quotes doubled and embeds TCD, HCD
        ' and g選択 as bare numbers. Because AND binds tighter than OR, it reads (HCD = given number
        ' AND g選択 = 0) OR (master SEL = 1 AND g選択 = 1); for example, g選択 = 0 with "5" yields only
        ' HCD 5, while g選択 = 1 ignores pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. Rows with HCD outside 1 to 299 are always
        ' dropped, and in mode 1 so are rows with no master match, since the subquery then yields
        ' NULL.
        w_sql1 = w_sql1 & " from JISY0933 As tb1 "

        '対象取得
        w_sql1 = w_sql1 & " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'  and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & _
                          "  and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & "  and  " & g選択 & "=0 " & _
                          "or  (select SEL from 保険者マスタ where TCD=tb1.TCD  and  HCD=tb1.HCD)=1  and  " & g選択 & "=1)" & _
                          ") and tb1.HCD between 001 and 299 "

        ' With NENDO fixed by the filter, rows come out in ascending HCD order.
        w_sql1 = w_sql1 & " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' The result stays False until the final assignment after Try, which is reached only when
        ' nothing was thrown.
        JY07034CV = False
        'DB設定個別対応
        Dim encoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' The writer is created before the Try with append set to False, so an existing file at
        ' pPATH is truncated; if construction fails, that exception propagates unwrapped and the
        ' Finally block does not run.
        Dim objSr As StreamWriter = New StreamWriter(pPATH, False, encoding)
        ' Set right after the writer opens, so an exception anywhere in the Try still gets the
        ' writer closed in Finally.
        bANS = True
        Try
            ' The header holds three Japanese titles followed by each J column name in double
            ' quotes, one for each data column; it is written directly, without CNM_CUT.
            w_item1 = ""
            w_item1 = w_item1 & """年度"""
            w_item1 = w_item1 & ",""保険者番号"""
            w_item1 = w_item1 & ",""保険者名"""
            w_item1 = w_item1 & ",""" & "J0001" & """"
            w_item1 = w_item1 & ",""" & "J0011" & """"
            w_item1 = w_item1 & ",""" & "J0012" & """"
            w_item1 = w_item1 & ",""" & "J0013" & """"
            w_item1 = w_item1 & ",""" & "J0015" & """"
            w_item1 = w_item1 & ",""" & "J0016" & """"
            w_item1 = w_item1 & ",""" & "J0017" & """"
            w_item1 = w_item1 & ",""" & "J0018" & """"
            w_item1 = w_item1 & ",""" & "J0019" & """"
            w_item1 = w_item1 & ",""" & "J0021" & """"
            w_item1 = w_item1 & ",""" & "J0022" & """"
            w_item1 = w_item1 & ",""" & "J0023" & """"
            w_item1 = w_item1 & ",""" & "J0025" & """"
            w_item1 = w_item1 & ",""" & "J0026" & """"
            w_item1 = w_item1 & ",""" & "J0027" & """"
            w_item1 = w_item1 & ",""" & "J0028" & """"
            w_item1 = w_item1 & ",""" & "J0029" & """"
            w_item1 = w_item1 & ",""" & "J0031" & """"
            w_item1 = w_item1 & ",""" & "J0032" & """"
            w_item1 = w_item1 & ",""" & "J0033" & """"
            w_item1 = w_item1 & ",""" & "J0035" & """"
            w_item1 = w_item1 & ",""" & "J0036" & """"
            w_item1 = w_item1 & ",""" & "J0037" & """"
            w_item1 = w_item1 & ",""" & "J0038" & """"
            w_item1 = w_item1 & ",""" & "J0039" & """"
            w_item1 = w_item1 & ",""" & "J0041" & """"
            w_item1 = w_item1 & ",""" & "J0042" & """"
            w_item1 = w_item1 & ",""" & "J0043" & """"
            w_item1 = w_item1 & ",""" & "J0045" & """"
            w_item1 = w_item1 & ",""" & "J0046" & """"
            w_item1 = w_item1 & ",""" & "J0047" & """"
            w_item1 = w_item1 & ",""" & "J0048" & """"
            w_item1 = w_item1 & ",""" & "J0049" & """"
            w_item1 = w_item1 & ",""" & "J0051" & """"
            w_item1 = w_item1 & ",""" & "J0052" & """"
            w_item1 = w_item1 & ",""" & "J0053" & """"
            w_item1 = w_item1 & ",""" & "J0055" & """"
            w_item1 = w_item1 & ",""" & "J0056" & """"
            w_item1 = w_item1 & ",""" & "J0057" & """"
            w_item1 = w_item1 & ",""" & "J0058" & """"
            w_item1 = w_item1 & ",""" & "J0059" & """"
            w_item1 = w_item1 & ",""" & "J0061" & """"
            w_item1 = w_item1 & ",""" & "J0062" & """"
            w_item1 = w_item1 & ",""" & "J0071" & """"
            w_item1 = w_item1 & ",""" & "J0072" & """"
            w_item1 = w_item1 & ",""" & "J0073" & """"
            w_item1 = w_item1 & ",""" & "J0075" & """"
            w_item1 = w_item1 & ",""" & "J0076" & """"
            w_item1 = w_item1 & ",""" & "J0078" & """"
            w_item1 = w_item1 & ",""" & "J0079" & """"
            w_item1 = w_item1 & ",""" & "J0081" & """"
            w_item1 = w_item1 & ",""" & "J0082" & """"
            w_item1 = w_item1 & ",""" & "J0083" & """"
            w_item1 = w_item1 & ",""" & "J0085" & """"
            w_item1 = w_item1 & ",""" & "J0086" & """"
            w_item1 = w_item1 & ",""" & "J0088" & """"
            w_item1 = w_item1 & ",""" & "J0089" & """"
            w_item1 = w_item1 & ",""" & "J0091" & """"
            w_item1 = w_item1 & ",""" & "J0092" & """"
            w_item1 = w_item1 & ",""" & "J0093" & """"
            w_item1 = w_item1 & ",""" & "J0095" & """"
            w_item1 = w_item1 & ",""" & "J0096" & """"
            w_item1 = w_item1 & ",""" & "J0098" & """"
            w_item1 = w_item1 & ",""" & "J0099" & """"
            w_item1 = w_item1 & ",""" & "J0101" & """"
            w_item1 = w_item1 & ",""" & "J0102" & """"
            w_item1 = w_item1 & ",""" & "J0103" & """"
            w_item1 = w_item1 & ",""" & "J0105" & """"
            w_item1 = w_item1 & ",""" & "J0106" & """"
            w_item1 = w_item1 & ",""" & "J0108" & """"
            w_item1 = w_item1 & ",""" & "J0109" & """"
            w_item1 = w_item1 & ",""" & "J0111" & """"
            w_item1 = w_item1 & ",""" & "J0112" & """"
            w_item1 = w_item1 & ",""" & "J0113" & """"
            w_item1 = w_item1 & ",""" & "J0115" & """"
            w_item1 = w_item1 & ",""" & "J0116" & """"
            w_item1 = w_item1 & ",""" & "J0118" & """"
            w_item1 = w_item1 & ",""" & "J0119" & """"
            w_item1 = w_item1 & ",""" & "J0121" & """"
            w_item1 = w_item1 & ",""" & "J0122" & """"
            w_item1 = w_item1 & ",""" & "J0131" & """"
            w_item1 = w_item1 & ",""" & "J0132" & """"
            w_item1 = w_item1 & ",""" & "J0133" & """"
            w_item1 = w_item1 & ",""" & "J0135" & """"
            w_item1 = w_item1 & ",""" & "J0136" & """"
            w_item1 = w_item1 & ",""" & "J0137" & """"
            w_item1 = w_item1 & ",""" & "J0138" & """"
            w_item1 = w_item1 & ",""" & "J0139" & """"
            w_item1 = w_item1 & ",""" & "J0141" & """"
            w_item1 = w_item1 & ",""" & "J0142" & """"
            w_item1 = w_item1 & ",""" & "J0143" & """"
            w_item1 = w_item1 & ",""" & "J0145" & """"
            w_item1 = w_item1 & ",""" & "J0146" & """"
            w_item1 = w_item1 & ",""" & "J0147" & """"
            w_item1 = w_item1 & ",""" & "J0148" & """"
            w_item1 = w_item1 & ",""" & "J0149" & """"
            w_item1 = w_item1 & ",""" & "J0151" & """"
            w_item1 = w_item1 & ",""" & "J0152" & """"
            w_item1 = w_item1 & ",""" & "J0161" & """"
            w_item1 = w_item1 & ",""" & "J0162" & """"
            w_item1 = w_item1 & ",""" & "J0163" & """"
            w_item1 = w_item1 & ",""" & "J0165" & """"
            w_item1 = w_item1 & ",""" & "J0166" & """"
            w_item1 = w_item1 & ",""" & "J0167" & """"
            w_item1 = w_item1 & ",""" & "J0168" & """"
            w_item1 = w_item1 & ",""" & "J0169" & """"
            w_item1 = w_item1 & ",""" & "J0171" & """"
            w_item1 = w_item1 & ",""" & "J0172" & """"
            w_item1 = w_item1 & ",""" & "J0173" & """"
            w_item1 = w_item1 & ",""" & "J0175" & """"
            w_item1 = w_item1 & ",""" & "J0176" & """"
            w_item1 = w_item1 & ",""" & "J0177" & """"
            w_item1 = w_item1 & ",""" & "J0178" & """"
            w_item1 = w_item1 & ",""" & "J0179" & """"
            w_item1 = w_item1 & ",""" & "J0181" & """"
            w_item1 = w_item1 & ",""" & "J0182" & """"
            w_item1 = w_item1 & ",""" & "J0191" & """"
            w_item1 = w_item1 & ",""" & "J0192" & """"
            w_item1 = w_item1 & ",""" & "J0193" & """"

            ' The header is written before the query runs, so the file exists even when nothing
            ' matches; Finally removes it in that case.
            objSr.WriteLine(w_item1)

            '実処理
            DR = DBJ.ExecuteSql2(w_sql1, -1)
            ' The reader from DBJ.ExecuteSql2 is checked with HasRows first; with no rows the loop
            ' is skipped and OUTCNT stays 0.
            If DR.HasRows Then
                ' Read advances one row per pass and returns False after the last row, ending the
                ' loop.
                Do Until DR.Read = False

                    ' Each row starts empty. The first field is NENDO converted by GetWareki2 with
                    ' the pattern ggJJ年度, in quotes. HCD follows, padded by ToString("000"), so 7
                    ' becomes 007. Next comes the HNM looked up through Refer in 保険者マスタ by TCD and
                    ' HCD: Refer is called twice with the same arguments, once to test for an
                    ' empty result, which leaves the field empty, and once to emit the name in
                    ' quotes with inner double quotes doubled, so A"B becomes "A""B".
                    OUTbuf = ""
                    '年度
                    OUTbuf = OUTbuf & """" & GetWareki2(DR("tb1_NENDO"), "ggJJ年度") & """"

                    ''保険その
                    OUTbuf = OUTbuf & "," & Val(DR("tb1_HCD")).ToString("000")

                    ''保険名称
                    OUTbuf = OUTbuf & "," & If(Refer("保険者マスタ", "HNM", "TCD=" & DR("tb1_TCD") & " AND " & "HCD" & "=" & DR("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & DR("tb1_TCD") & " AND " & "HCD" & "=" & DR("tb1_HCD")), """", """""") & """", "")

                    ' J0001 is truncated, not rounded, to eight decimals. It is scaled by 10^8,
                    ' Fix drops the fraction toward zero, and the value is scaled back and printed
                    ' with exactly eight places. For example, 1.234567899 becomes 123456789.9,
                    ' then 123456789, then 1.23456789, and -0.000000015 becomes -0.00000001. The
                    ' reader value reaches Decimal.Parse through an implicit conversion to text.
                    OUTbuf = OUTbuf & "," & (Fix(Decimal.Parse(DR("tb1_J0001")) * 100000000) / 100000000).ToString("0.00000000")
                    ' Most J columns are appended as the reader returns them, turned into text by
                    ' the & operator without quoting, so their format follows the default string
                    ' form of each value's type.
                    OUTbuf = OUTbuf & "," & DR("tb1_J0011")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0012")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0013")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0015")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0016")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0017")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0018")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0019")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0021")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0022")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0023")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0025")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0026")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0027")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0028")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0029")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0031")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0032")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0033")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0035")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0036")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0037")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0038")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0039")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0041")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0042")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0043")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0045")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0046")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0047")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0048")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0049")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0051")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0052")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0053")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0055")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0056")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0057")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0058")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0059")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0061")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0062")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0071")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0072")
                    ' Fix truncates J0073 toward zero before it is appended, so 12.9 becomes 12
                    ' and -12.9 becomes -12.
                    OUTbuf = OUTbuf & "," & Fix(DR("tb1_J0073"))
                    OUTbuf = OUTbuf & "," & DR("tb1_J0075")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0076")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0078")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0079")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0081")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0082")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0083")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0085")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0086")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0088")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0089")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0091")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0092")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0093")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0095")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0096")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0098")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0099")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0101")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0102")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0103")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0105")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0106")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0108")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0109")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0111")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0112")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0113")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0115")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0116")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0118")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0119")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0121")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0122")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0131")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0132")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0133")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0135")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0136")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0137")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0138")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0139")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0141")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0142")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0143")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0145")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0146")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0147")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0148")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0149")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0151")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0152")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0161")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0162")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0163")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0165")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0166")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0167")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0168")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0169")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0171")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0172")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0173")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0175")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0176")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0177")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0178")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0179")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0181")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0182")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0191")
                    OUTbuf = OUTbuf & "," & DR("tb1_J0192")
                    ' J0193 gets the same eight-decimal truncation as J0001.
                    OUTbuf = OUTbuf & "," & (Fix(Decimal.Parse(DR("tb1_J0193")) * 100000000) / 100000000).ToString("0.00000000")

                    ' Only data lines pass through CNM_CUT before being written; OUTCNT then
                    ' counts the line.
                    objSr.WriteLine(CNM_CUT(OUTbuf))     'データの書込み
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            ' The normal path closes the writer itself and clears bANS, so Finally does not close
            ' it a second time.
            objSr.Close()
            bANS = False
        Catch ex As Exception
            ' The failure is rethrown with the method name added before its message and the
            ' original kept as InnerException, so the final assignment of True is skipped while
            ' Finally still runs.
            Throw New Exception("JY07034CV " & ex.Message, ex)
        Finally
            ' On the error path the writer is closed here, before the delete below, because the
            ' open writer holds the file.
            If bANS = True Then objSr.Close()
            'ファイル削除
            If OUTCNT = 0 And File.Exists(pPATH) Then
                ' With zero data rows written, whether the query matched nothing or a failure came
                ' before the first row, the header-only file is removed.
                File.Delete(pPATH)
            Else
                ' Otherwise JISCNT, a counter kept outside this method, grows by this file's row
                ' count; this also happens when a failure came after some rows, and the partly
                ' written file then stays. The reader is disposed afterwards if one was ever
                ' assigned.
                JISCNT = JISCNT + OUTCNT
            End If
            'ﾃﾞｰﾀリーダー終了
            If Not DR Is Nothing Then DR.Dispose()
        End Try
        ' Reached only when the Try block completed, so True means the header, every row and the
        ' close all succeeded.
        JY07034CV = True
    End Function

End Class
