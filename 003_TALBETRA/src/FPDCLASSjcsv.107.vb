' Exports rows of table JISY0914 for one NENDO and one TCD value into a CSV file written with code
' page 932: a quoted header line, then one line per matching row. JY0804CV builds a single SELECT,
' writes the header, runs the query through DBJ.ExecuteSql2 and streams the reader row by row,
' passing each assembled line through CNM_CUT before writing it. The name column is not part of
' the query; it comes from 保険者マスタ through Refer for each row. The number of data lines written is
' added to the shared JISCNT total, and an export that writes no data lines leaves no file behind.
' Option Strict Off lets the untyped reader values be concatenated and handed to Val and CStr
' directly.
Option Strict Off
Imports System.Data.Odbc
Imports System.Web
Imports System.IO


Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' Returns True once the file is written, or removed because no rows matched; failures leave as
    ''' exceptions rather than as a False result. g選択 picks the filter mode. With 0 it exports the
    ''' single HCD given in pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. With 1 it exports every HCD whose 保険者マスタ row has SEL 1,
    ''' and pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is not used. Any other value matches nothing. An existing file at pPATH is
    ''' overwritten.
    ''' </summary>
    Function JY0804CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String _
                   , ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Declared outside the Try so Finally can dispose it; it stays Nothing if ExecuteSql2
        ' throws, which the check in Finally allows for.
        Dim drJY08 As OdbcDataReader = Nothing
        Dim strSQLx As String = ""
        Dim strWk As String = ""
        Dim stw As Boolean = False                          'ファイル書込み中エラー対策
        ' Counts data lines written. Finally uses it both to decide whether to delete the file and
        ' as the amount added to JISCNT.
        Dim W_CNT As Integer = 0

        ' The column list must keep the same order as the header labels and the row-building block
        ' below. 119 J columns follow TCD, NENDO and HCD, so adding or removing one means editing
        ' all three places. TCD is selected only to feed the Refer lookup and is not written as a
        ' column.
        strSQLx = "SELECT "
        strSQLx = strSQLx & " tb1.TCD As tb1_TCD"
        strSQLx = strSQLx & ",tb1.NENDO As tb1_NENDO"
        strSQLx = strSQLx & ",tb1.HCD As tb1_HCD"
        strSQLx = strSQLx & ",tb1.J0001 As tb1_J0001"
        strSQLx = strSQLx & ",tb1.J0011 As tb1_J0011"
        strSQLx = strSQLx & ",tb1.J0012 As tb1_J0012"
        strSQLx = strSQLx & ",tb1.J0013 As tb1_J0013"
        strSQLx = strSQLx & ",tb1.J0015 As tb1_J0015"
        strSQLx = strSQLx & ",tb1.J0016 As tb1_J0016"
        strSQLx = strSQLx & ",tb1.J0017 As tb1_J0017"
        strSQLx = strSQLx & ",tb1.J0018 As tb1_J0018"
        strSQLx = strSQLx & ",tb1.J0019 As tb1_J0019"
        strSQLx = strSQLx & ",tb1.J0021 As tb1_J0021"
        strSQLx = strSQLx & ",tb1.J0022 As tb1_J0022"
        strSQLx = strSQLx & ",tb1.J0023 As tb1_J0023"
        strSQLx = strSQLx & ",tb1.J0025 As tb1_J0025"
        strSQLx = strSQLx & ",tb1.J0026 As tb1_J0026"
        strSQLx = strSQLx & ",tb1.J0027 As tb1_J0027"
        strSQLx = strSQLx & ",tb1.J0028 As tb1_J0028"
        strSQLx = strSQLx & ",tb1.J0029 As tb1_J0029"
        strSQLx = strSQLx & ",tb1.J0031 As tb1_J0031"
        strSQLx = strSQLx & ",tb1.J0032 As tb1_J0032"
        strSQLx = strSQLx & ",tb1.J0033 As tb1_J0033"
        strSQLx = strSQLx & ",tb1.J0035 As tb1_J0035"
        strSQLx = strSQLx & ",tb1.J0036 As tb1_J0036"
        strSQLx = strSQLx & ",tb1.J0037 As tb1_J0037"
        strSQLx = strSQLx & ",tb1.J0038 As tb1_J0038"
        strSQLx = strSQLx & ",tb1.J0039 As tb1_J0039"
        strSQLx = strSQLx & ",tb1.J0041 As tb1_J0041"
        strSQLx = strSQLx & ",tb1.J0042 As tb1_J0042"
        strSQLx = strSQLx & ",tb1.J0043 As tb1_J0043"
        strSQLx = strSQLx & ",tb1.J0045 As tb1_J0045"
        strSQLx = strSQLx & ",tb1.J0046 As tb1_J0046"
        strSQLx = strSQLx & ",tb1.J0047 As tb1_J0047"
        strSQLx = strSQLx & ",tb1.J0048 As tb1_J0048"
        strSQLx = strSQLx & ",tb1.J0049 As tb1_J0049"
        strSQLx = strSQLx & ",tb1.J0051 As tb1_J0051"
        strSQLx = strSQLx & ",tb1.J0052 As tb1_J0052"
        strSQLx = strSQLx & ",tb1.J0053 As tb1_J0053"
        strSQLx = strSQLx & ",tb1.J0055 As tb1_J0055"
        strSQLx = strSQLx & ",tb1.J0056 As tb1_J0056"
        strSQLx = strSQLx & ",tb1.J0057 As tb1_J0057"
        strSQLx = strSQLx & ",tb1.J0058 As tb1_J0058"
        strSQLx = strSQLx & ",tb1.J0059 As tb1_J0059"
        strSQLx = strSQLx & ",tb1.J0061 As tb1_J0061"
        strSQLx = strSQLx & ",tb1.J0062 As tb1_J0062"
        strSQLx = strSQLx & ",tb1.J0071 As tb1_J0071"
        strSQLx = strSQLx & ",tb1.J0072 As tb1_J0072"
        strSQLx = strSQLx & ",tb1.J0073 As tb1_J0073"
        strSQLx = strSQLx & ",tb1.J0075 As tb1_J0075"
        strSQLx = strSQLx & ",tb1.J0076 As tb1_J0076"
        strSQLx = strSQLx & ",tb1.J0078 As tb1_J0078"
        strSQLx = strSQLx & ",tb1.J0079 As tb1_J0079"
        strSQLx = strSQLx & ",tb1.J0081 As tb1_J0081"
        strSQLx = strSQLx & ",tb1.J0082 As tb1_J0082"
        strSQLx = strSQLx & ",tb1.J0083 As tb1_J0083"
        strSQLx = strSQLx & ",tb1.J0085 As tb1_J0085"
        strSQLx = strSQLx & ",tb1.J0086 As tb1_J0086"
        strSQLx = strSQLx & ",tb1.J0088 As tb1_J0088"
        strSQLx = strSQLx & ",tb1.J0089 As tb1_J0089"
        strSQLx = strSQLx & ",tb1.J0091 As tb1_J0091"
        strSQLx = strSQLx & ",tb1.J0092 As tb1_J0092"
        strSQLx = strSQLx & ",tb1.J0093 As tb1_J0093"
        strSQLx = strSQLx & ",tb1.J0095 As tb1_J0095"
        strSQLx = strSQLx & ",tb1.J0096 As tb1_J0096"
        strSQLx = strSQLx & ",tb1.J0098 As tb1_J0098"
        strSQLx = strSQLx & ",tb1.J0099 As tb1_J0099"
        strSQLx = strSQLx & ",tb1.J0101 As tb1_J0101"
        strSQLx = strSQLx & ",tb1.J0102 As tb1_J0102"
        strSQLx = strSQLx & ",tb1.J0103 As tb1_J0103"
        strSQLx = strSQLx & ",tb1.J0105 As tb1_J0105"
        strSQLx = strSQLx & ",tb1.J0106 As tb1_J0106"
        strSQLx = strSQLx & ",tb1.J0108 As tb1_J0108"
        strSQLx = strSQLx & ",tb1.J0109 As tb1_J0109"
        strSQLx = strSQLx & ",tb1.J0111 As tb1_J0111"
        strSQLx = strSQLx & ",tb1.J0112 As tb1_J0112"
        strSQLx = strSQLx & ",tb1.J0113 As tb1_J0113"
        strSQLx = strSQLx & ",tb1.J0115 As tb1_J0115"
        strSQLx = strSQLx & ",tb1.J0116 As tb1_J0116"
        strSQLx = strSQLx & ",tb1.J0118 As tb1_J0118"
        strSQLx = strSQLx & ",tb1.J0119 As tb1_J0119"
        strSQLx = strSQLx & ",tb1.J0121 As tb1_J0121"
        strSQLx = strSQLx & ",tb1.J0122 As tb1_J0122"
        strSQLx = strSQLx & ",tb1.J0131 As tb1_J0131"
        strSQLx = strSQLx & ",tb1.J0132 As tb1_J0132"
        strSQLx = strSQLx & ",tb1.J0133 As tb1_J0133"
        strSQLx = strSQLx & ",tb1.J0135 As tb1_J0135"
        strSQLx = strSQLx & ",tb1.J0136 As tb1_J0136"
        strSQLx = strSQLx & ",tb1.J0137 As tb1_J0137"
        strSQLx = strSQLx & ",tb1.J0138 As tb1_J0138"
        strSQLx = strSQLx & ",tb1.J0139 As tb1_J0139"
        strSQLx = strSQLx & ",tb1.J0141 As tb1_J0141"
        strSQLx = strSQLx & ",tb1.J0142 As tb1_J0142"
        strSQLx = strSQLx & ",tb1.J0143 As tb1_J0143"
        strSQLx = strSQLx & ",tb1.J0145 As tb1_J0145"
        strSQLx = strSQLx & ",tb1.J0146 As tb1_J0146"
        strSQLx = strSQLx & ",tb1.J0147 As tb1_J0147"
        strSQLx = strSQLx & ",tb1.J0148 As tb1_J0148"
        strSQLx = strSQLx & ",tb1.J0149 As tb1_J0149"
        strSQLx = strSQLx & ",tb1.J0151 As tb1_J0151"
        strSQLx = strSQLx & ",tb1.J0152 As tb1_J0152"
        strSQLx = strSQLx & ",tb1.J0161 As tb1_J0161"
        strSQLx = strSQLx & ",tb1.J0162 As tb1_J0162"
        strSQLx = strSQLx & ",tb1.J0163 As tb1_J0163"
        strSQLx = strSQLx & ",tb1.J0165 As tb1_J0165"
        strSQLx = strSQLx & ",tb1.J0166 As tb1_J0166"
        strSQLx = strSQLx & ",tb1.J0167 As tb1_J0167"
        strSQLx = strSQLx & ",tb1.J0168 As tb1_J0168"
        strSQLx = strSQLx & ",tb1.J0169 As tb1_J0169"
        strSQLx = strSQLx & ",tb1.J0171 As tb1_J0171"
        strSQLx = strSQLx & ",tb1.J0172 As tb1_J0172"
        strSQLx = strSQLx & ",tb1.J0173 As tb1_J0173"
        strSQLx = strSQLx & ",tb1.J0175 As tb1_J0175"
        strSQLx = strSQLx & ",tb1.J0176 As tb1_J0176"
        strSQLx = strSQLx & ",tb1.J0177 As tb1_J0177"
        strSQLx = strSQLx & ",tb1.J0178 As tb1_J0178"
        strSQLx = strSQLx & ",tb1.J0179 As tb1_J0179"
        strSQLx = strSQLx & ",tb1.J0181 As tb1_J0181"
        strSQLx = strSQLx & ",tb1.J0182 As tb1_J0182"
        strSQLx = strSQLx & ",tb1.J0191 As tb1_J0191"
        strSQLx = strSQLx & ",tb1.J0192 As tb1_J0192"
        strSQLx = strSQLx & ",tb1.J0193 As tb1_J0193"

        strSQLx = strSQLx & " from JISY0914 As tb1 "

        ' AND binds tighter than OR, so the filter reads (HCD = number AND g選択 = 0) OR (SEL = 1
        ' AND g選択 = 1), and the 300..887 range then applies to both branches. For example, g選択 0
        ' with "312" keeps only HCD 312, and g選択 1 keeps every in-range HCD whose master row has
        ' SEL 1. Val turns blank or non-numeric text into 0, so mode 0 with a blank number selects
        ' nothing. A row with no matching master row makes the subquery NULL, so mode 1 drops it.
        strSQLx = strSQLx & " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " _
                          & " and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
                          & " and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " _
                          & " and  " & g選択 & "=0" _
                          & " or  (select SEL from 保険者マスタ where TCD=tb1.TCD  and  HCD=tb1.HCD)=1 " _
                          & " and  " & g選択 & "=1)) and tb1.HCD between 300 and 887 "

        ' Rows come back sorted by NENDO and then HCD, and the file keeps that order because lines
        ' are written as they are read.
        strSQLx = strSQLx & " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' False is assigned first. The True at the end is reached only if no exception escapes the
        ' Try.
        JY0804CV = False        'ＣＳＶファイル作成関数
        'ファイル書き込み準備
        Dim EncJIS As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Passing False for append creates pPATH or truncates it. The writer is opened before the
        ' Try, so a failure to open propagates as raised, without the JY0804CV prefix and without
        ' the cleanup in Finally.
        Dim stbCSV As New System.IO.StreamWriter(pPATH, False, EncJIS)
        ' Marks the writer as open. It is cleared only after the normal Close, so Finally closes
        ' the writer exactly when the Try was left early.
        stw = True

        ' Everything from the header to the normal Close sits inside this Try, so any failure is
        ' wrapped by the Catch and the Finally cleanup runs.
        Try
            '----ヘッダー出力----
            Dim strHCSV As String = ""

            ' Every header label is quoted, unlike most data fields. The header has 122 labels:
            ' three fixed ones followed by the 119 J names in SELECT order.
            strHCSV = strHCSV & ControlChars.Quote & "年度" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "保険者番号" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "保険者名" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0001" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0011" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0012" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0013" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0015" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0016" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0017" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0018" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0019" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0021" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0022" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0023" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0025" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0026" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0027" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0028" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0029" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0031" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0032" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0033" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0035" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0036" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0037" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0038" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0039" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0041" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0042" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0043" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0045" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0046" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0047" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0048" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0049" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0051" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0052" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0053" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0055" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0056" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0057" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0058" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0059" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0061" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0062" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0071" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0072" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0073" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0075" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0076" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0078" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0079" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0081" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0082" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0083" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0085" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0086" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0088" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0089" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0091" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0092" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0093" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0095" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0096" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0098" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0099" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0101" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0102" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0103" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0105" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0106" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0108" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0109" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0111" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0112" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0113" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0115" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0116" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0118" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0119" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0121" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0122" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0131" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0132" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0133" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0135" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0136" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0137" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0138" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0139" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0141" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0142" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0143" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0145" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0146" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0147" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0148" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0149" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0151" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0152" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0161" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0162" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0163" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0165" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0166" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0167" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0168" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0169" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0171" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0172" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0173" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0175" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0176" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0177" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0178" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0179" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0181" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0182" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0191" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0192" & ControlChars.Quote
            strHCSV = strHCSV & "," & ControlChars.Quote & "J0193" & ControlChars.Quote

            ' The header is written before the query runs, so the file exists even when the query
            ' fails or returns no rows. Finally removes it in those cases because W_CNT is still
            ' 0.
            stbCSV.WriteLine(strHCSV)

            '----データ出力----
            Dim strDCSV As String
            ' The reader goes into the outer variable so that Finally can dispose it on every
            ' path.
            drJY08 = DBJ.ExecuteSql2(strSQLx, -1)
            ' With no rows the loop is skipped, W_CNT stays 0 and the header-only file is deleted
            ' in Finally.
            If drJY08.HasRows Then
                ' Read returns False after the last row, which ends the loop; strDCSV is reset on
                ' each pass, so each line holds only one row.
                Do Until drJY08.Read = False
                    strDCSV = ""

                    ' NENDO is converted to text, formatted by GetWareki2 with the pattern ggJJ年度
                    ' and wrapped in quotes. Any failure there propagates to the Catch.
                    strDCSV = strDCSV & ControlChars.Quote & GetWareki2(CStr(drJY08("tb1_NENDO")), "ggJJ年度") & ControlChars.Quote
                    ' Val returns a Double, and "000" pads it to three digits, so 45 would become
                    ' 045. Because the WHERE clause limits HCD to 300..887, written values are
                    ' always three digits, such as 312.
                    strDCSV = strDCSV & "," & Val(drJY08("tb1_HCD")).ToString("000")
                    ' The name is looked up twice with the same TCD and HCD condition: once to
                    ' test for an empty result and once to write it. A non-empty name is quoted,
                    ' with embedded quotes doubled, so ab"c becomes "ab""c". An empty result
                    ' leaves the field empty and unquoted, which keeps the column count the same.
                    strDCSV = strDCSV & "," & If(Refer("保険者マスタ", "HNM", "TCD=" & drJY08("tb1_TCD") & " AND " & "HCD" & "=" & drJY08("tb1_HCD")) <> "", ControlChars.Quote & Replace(Refer("保険者マスタ", "HNM", "TCD=" & drJY08("tb1_TCD") & " AND " & "HCD" & "=" & drJY08("tb1_HCD")), ControlChars.Quote, ControlChars.Quote & ControlChars.Quote) & ControlChars.Quote, "")
                    ' J0001 is parsed as Decimal and truncated, not rounded, to eight decimals.
                    ' For 0.123456789, multiplying by 100000000 gives 12345678.9, Fix gives
                    ' 12345678, and dividing back gives 0.12345678. Fix moves toward zero, so
                    ' -0.123456789 becomes -0.12345678, and the format pads short values, so 1.5
                    ' is written as 1.50000000. Text that Decimal.Parse cannot read raises an
                    ' exception, which the Catch wraps.
                    strDCSV = strDCSV & "," & (Fix(Decimal.Parse(CStr(drJY08("tb1_J0001"))) * 100000000) / 100000000).ToString("0.00000000")
                    ' The middle J columns are appended unquoted, in whatever form the reader
                    ' returns, each preceded by a comma; their order must match the header labels.
                    strDCSV = strDCSV & "," & drJY08("tb1_J0011")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0012")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0013")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0015")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0016")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0017")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0018")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0019")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0021")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0022")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0023")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0025")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0026")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0027")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0028")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0029")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0031")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0032")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0033")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0035")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0036")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0037")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0038")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0039")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0041")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0042")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0043")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0045")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0046")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0047")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0048")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0049")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0051")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0052")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0053")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0055")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0056")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0057")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0058")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0059")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0061")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0062")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0071")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0072")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0073")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0075")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0076")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0078")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0079")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0081")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0082")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0083")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0085")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0086")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0088")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0089")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0091")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0092")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0093")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0095")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0096")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0098")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0099")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0101")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0102")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0103")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0105")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0106")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0108")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0109")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0111")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0112")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0113")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0115")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0116")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0118")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0119")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0121")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0122")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0131")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0132")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0133")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0135")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0136")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0137")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0138")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0139")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0141")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0142")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0143")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0145")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0146")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0147")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0148")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0149")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0151")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0152")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0161")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0162")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0163")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0165")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0166")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0167")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0168")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0169")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0171")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0172")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0173")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0175")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0176")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0177")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0178")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0179")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0181")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0182")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0191")
                    strDCSV = strDCSV & "," & drJY08("tb1_J0192")
                    ' J0193, the last column, gets the same eight-decimal truncation as J0001; for
                    ' example, 2.5 is written as 2.50000000.
                    strDCSV = strDCSV & "," & (Fix(Decimal.Parse(CStr(drJY08("tb1_J0193"))) * 100000000) / 100000000).ToString("0.00000000")

                    ' The whole line passes through CNM_CUT before it is written, and W_CNT is
                    ' incremented only after WriteLine returns.
                    stbCSV.WriteLine(CNM_CUT(strDCSV))
                    W_CNT = W_CNT + 1
                Loop
            End If
            ' Closing here flushes the buffered text, and clearing stw afterwards keeps Finally
            ' from closing the writer a second time.
            stbCSV.Close()
            stw = False

        Catch ex As Exception
            ' The new message starts with the function name and keeps the original exception as
            ' InnerException. Finally still runs before the exception leaves.
            Throw New Exception("JY0804CV " & ex.Message, ex)

        Finally
            ' Runs only when the Try was left before its own Close, so buffered lines are flushed
            ' and the file handle released before the delete check below.
            If stw = True Then stbCSV.Close()

            ' Zero written lines means the file holds at most the header, so it is removed.
            ' Otherwise the count is added to JISCNT; with no file and zero lines, this adds 0.
            ' The branch also runs while an exception is propagating, so lines written before a
            ' failure are still counted and their file is kept.
            If W_CNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + W_CNT
            End If
            ' The reader is disposed last, after the file is closed. It stays Nothing if
            ' ExecuteSql2 threw, hence the check.
            If drJY08 IsNot Nothing Then
                drJY08.Dispose()
            End If
        End Try

        ' Reached only when no exception escaped, including the zero-row case where the file was
        ' deleted, so True does not by itself mean a file exists at pPATH.
        JY0804CV = True
    End Function

End Class
