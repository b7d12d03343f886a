Imports System.Data.Odbc
Partial Public Class J070221画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Copies the current row of Rd into the screen's labels, then keeps the row's update-check
    ''' value in the session. Rd must already be positioned on a row, meaning the caller's Read
    ''' returned True. Each column is fetched twice, once for the null test and once for the value,
    ''' so the reader must not be opened for sequential access. A column name missing from the query
    ''' makes Rd.Item throw; it does not fall back to "0".
    ''' </summary>
    Private Function Gamen_Set(Rd As OdbcDataReader) As Boolean

        ' IIf is a function, so both branches are always evaluated. String.Format runs even when
        ' the column is DBNull, and its result is then thrown away. This label uses the ratio
        ' pattern: eight fixed decimals, no grouping, rounded at the eighth place. For example,
        ' 0.125 shows as "0.12500000" and 1.123456789 shows as "1.12345679". A null shows as a
        ' bare "0", not "0.00000000", so a null and a stored zero look different on screen.
        J0001.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0001")), String.Format("{0:###0.00000000}", Rd.Item("tb1_J0001")), "0") '有価証券　要素Ｎｏ．１　2017/11/28@データ型変更
        ' This label and all the following ones use the amount pattern, except J0193: group
        ' separators, no decimals, at least one digit. For example, 1234567 shows as "1,234,567",
        ' 0 as "0", and -5000 as "-5,000". A fractional value is rounded to a whole number, so
        ' 1234.5 shows as "1,235". No format provider is given, so the separator and the minus
        ' sign come from the current thread's culture.
        J0011.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0") '最判決（平成21年12月18日・民集63巻10号2863頁）　2019/05/23 タスク　NO.116
        J0012 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0012"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0012")),"0")    '現行　要素４　1行目
        J0013 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0013"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0013")),"0")    '現行　要素４　2行目
        J0015 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0015"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0015")),"0")    '現行　要素５　1行目
        J0016 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0016"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0016")),"0")    '現行　要素５　2行目
        J0017 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0017"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0017")),"0")    '現行　要素６　1行目
        J0018 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0018"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0018")),"0")    '現行　要素６　2行目
        J0019 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0019"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0019")),"0")    '現行　要素６　3行目
        J0021 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0021"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0021")),"0")    '現行　要素７
        J0022 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0022"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0022")),"0")    '現行　要素８　1行目
        J0023 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0023"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0023")),"0")    '現行　要素８　2行目
        J0025 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0025"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0025")),"0")    '現行　要素９　1行目
        J0026 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0026"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0026")),"0")    '現行　要素９　2行目
        J0027 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0027"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0027")),"0")    '現行　要素１０　1行目
        J0028 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0028"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0028")),"0")    '現行　要素１０　2行目
        J0029 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0029"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0029")),"0")    '現行　要素１０　3行目
        J0031 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0031"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0031")),"0")    '現行　要素１１　1行目
        J0032 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0032"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0032")),"0")    '現行　要素１１　2行目
        J0033 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0033"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0033")),"0")    '現行　要素１１　3行目
        J0035 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0035"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0035")),"0")    '現行　要素１３　1行目
        J0036 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0036"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0036")),"0")    '現行　要素１３　2行目
        J0037 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0037"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0037")),"0")    '現行　要素１４　1行目
        J0038 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0038"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0038")),"0")    '現行　要素１４　2行目
        J0039 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0039"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0039")),"0")    '現行　要素１４　3行目
        J0041 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0041"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0041")),"0")    '現行　要素１５　1行目
        J0042 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0042"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0042")),"0")    '現行　要素１５　2行目
        J0043 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0043"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0043")),"0")    '現行　要素１５　3行目
        J0045 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0045"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0045")),"0")    '現行　5　1行目
        J0046 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0046"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0046")),"0")    '現行　5　2行目
        J0047 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0047"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0047")),"0")    '現行　5　3行目
        J0048 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0048"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0048")),"0")    '現行　5　4行目
        J0049 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0049"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0049")),"0")    '現行　5　5行目
        J0051 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0051"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0051")),"0")    '現行　6　1行目
        J0052 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0052"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0052")),"0")    '現行　6　2行目
        J0053 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0053"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0053")),"0")    '現行　6　3行目
        J0055 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0055"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0055")),"0")    '現行　7　1行目
        J0056 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0056"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0056")),"0")    '現行　7　2行目
        J0057 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0057"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0057")),"0")    '現行　7　3行目
        J0058 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0058"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0058")),"0")    '現行　7　4行目
        J0059 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0059"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0059")),"0")    '現行　7　5行目
        J0061 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0061"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0061")),"0")    '現行　要素１７　1行目
        J0062 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0062"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0062")),"0")    '現行　要素１７　2行目
        J0063 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0063"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0063")),"0")    '現行　要素１７　3行目
        J0071 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0071"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0071")),"0")    '改正　要素Ｎｏ．３　1行目
        J0072 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0072"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0072")),"0")    '改正　要素Ｎｏ．３　2行目
        J0073 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0073"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0073")),"0")    '改正　要素Ｎｏ．３　3行目
        J0075 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0075"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0075")),"0")    '改正　4　1行目
        J0076 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0076"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0076")),"0")    '改正　4　2行目
        J0078 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0078"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0078")),"0")    '改正　4　3行目
        J0079 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0079"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0079")),"0")    '改正　4　4行目
        J0081 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0081"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0081")),"0")    '改正　5　1行目
        J0082 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0082"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0082")),"0")    '改正　5　2行目
        J0083 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0083"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0083")),"0")    '改正　5　3行目
        J0085 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0085"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0085")),"0")    '改正　6　1行目
        J0086 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0086"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0086")),"0")    '改正　6　2行目
        J0088 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0088"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0088")),"0")    '改正　6　3行目
        J0089 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0089"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0089")),"0")    '改正　6　4行目
        J0091 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0091"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0091")),"0")    '改正　7　1行目
        J0092 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0092"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0092")),"0")    '改正　7　2行目
        J0093 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0093"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0093")),"0")    '改正　7　3行目
        J0095 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0095"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0095")),"0")    '改正　7　5行目
        J0096 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0096"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0096")),"0")    '改正　7　6行目
        J0098 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0098"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0098")),"0")    '改正　7ノ２
        J0099 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0099"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0099")),"0")    '改正　要素９　1行目
        J0101 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0101"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0101")),"0")    '改正　要素９　2行目
        J0102 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0102"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0102")),"0")    '改正　要素１０　1行目
        J0103 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0103"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0103")),"0")    '改正　要素１０　2行目
        J0105 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0105"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0105")),"0")    '改正　要素１１　1行目
        J0106 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0106"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0106")),"0")    '改正　要素１１　2行目
        J0108 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0108"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0108")),"0")    '改正　要素１２　1行目
        J0109 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0109"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0109")),"0")    '改正　要素１２　2行目
        J0111 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0111"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0111")),"0")    '改正　要素１３　1行目
        J0112 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0112"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0112")),"0")    '改正　要素１３　2行目
        J0113 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0113"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0113")),"0")    '改正　要素１３　3行目
        J0115 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0115"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0115")),"0")    '改正　要素１８　前段条文の行
        J0116 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0116"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0116")),"0")    '改正　要素１８　その前段の福祉行政の行
        J0118 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0118"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0118")),"0")    '改正　要素１８　改正部分の行
        J0119 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0119"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0119")),"0")    '改正　要素１８　加算する数の行
        J0121 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0121"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0121")),"0")    '改正　要素１９　前段条文の行
        J0122 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0122"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0122")),"0")    '改正　要素１９　その前段の福祉行政の行
        J0123 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0123"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0123")),"0")    '改正　要素１９　加算する数の行
        J0131 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0131"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0131")),"0")    '現行　要素４　1行目
        J0132 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0132"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0132")),"0")    '現行　要素４　2行目
        J0133 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0133"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0133")),"0")    '現行　要素４　3行目
        J0135 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0135"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0135")),"0")    '現行　要素２０　前段条文の行
        J0136 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0136"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0136")),"0")    '現行　要素２０　その前段の福祉行政の行
        J0137 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0137"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0137")),"0")    '現行　要素２０　加算する数の行
        J0138 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0138"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0138")),"0")    '現行　要素２１　前段条文の行
        J0139 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0139"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0139")),"0")    '現行　要素２１　その前段の福祉行政の行
        J0141 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0141"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0141")),"0")    '現行　要素２１　加算する数の行
        J0142 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0142"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0142")),"0")    '現行　要素２２　前段条文の行
        J0143 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0143"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0143")),"0")    '現行　要素２２　その前段の福祉行政の行
        J0145 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0145"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0145")),"0")    '現行　要素２２　加算する数の行
        J0146 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0146"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0146")),"0")    '現行　要素２３　前段条文の行
        J0147 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0147"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0147")),"0")    '現行　要素２３　その前段の福祉行政の行
        J0148 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0148"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0148")),"0")    '現行　要素２３　加算する数の行
        J0149 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0149"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0149")),"0")    '現行　要素２４　前段条文の行
        J0151 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0151"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0151")),"0")    '現行　要素２４　その前段の福祉行政の行
        J0152 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0152"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0152")),"0")    '現行　要素２４　加算する数の行
        J0161 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0161"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0161")),"0")    '改正　要素２０　前段条文の行
        J0162 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0162"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0162")),"0")    '改正　要素２０　その前段の福祉行政の行
        J0163 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0163"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0163")),"0")    '改正　要素２０　加算する数の行
        J0165 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0165"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0165")),"0")    '改正　要素２１　前段条文の行
        J0166 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0166"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0166")),"0")    '改正　要素２１　その前段の福祉行政の行
        J0167 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0167"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0167")),"0")    '改正　要素２１　加算する数の行
        J0168 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0168"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0168")),"0")    '改正　要素２２　前段条文の行
        J0169 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0169"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0169")),"0")    '改正　要素２２　その前段の福祉行政の行
        J0171 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0171"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0171")),"0")    '改正　要素２２　加算する数の行
        J0172 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0172"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0172")),"0")    '改正　要素２３　前段条文の行
        J0173 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0173"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0173")),"0")    '改正　要素２３　その前段の福祉行政の行
        J0175 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0175"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0175")),"0")    '改正　要素２３　加算する数の行
        J0176 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0176"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0176")),"0")    '改正　要素２４　前段条文の行
        J0177 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0177"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0177")),"0")    '改正　要素２４　その前段の福祉行政の行
        J0178 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0178"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0178")),"0")    '改正　要素２４　加算する数の行
        J0179 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0179"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0179")),"0")    '改正　要素２５　前段条文の行
        J0181 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0181"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0181")),"0")    '改正　要素２５　その前段の福祉行政の行
        J0182 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0182"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0182")),"0")    '改正　要素２５　加算する数の行

        ' These labels follow the same null-to-"0" rule as the ones above.
        J0191 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0191"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0191")),"0")    'その他　要素Ｎｏ．1　現行　
        J0192 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0192"))  ,String.Format("{0:###,###,###,##0}",Rd.Item("tb1_J0192")),"0")    'その他　要素Ｎｏ．1　改正後　
        ' This is the second label using the eight-decimal ratio pattern. As with J0001, a null
        ' shows as "0".
        J0193 .Text= IIf(not IsDBNull(Rd.Item("tb1_J0193"))  ,String.Format("{0:###0.00000000}",Rd.Item("tb1_J0193")),"0")    'その他　要素Ｎｏ．2　2017/11/28@データ型変更


        ' gupdchk needs at least two slots, or these assignments throw. Slot 0 is set to an empty
        ' string on every load, and slot 1 takes the record's check value. Whatever reads
        ' Session("UpdChk") gets them in that order.
        gupdchk(0) = ""                              '20160226Add　画面の更新されてたらtrue
        ' This value is stored raw: it is not formatted and not null-checked, so a DBNull column
        ' goes into the array as DBNull rather than "0". It must be read while Rd is still on the
        ' same row as the labels above. Otherwise the check value would belong to a different
        ' record from the one on screen.
        gupdchk(1) = Rd.Item("tb1_UPDCHK") '20160226Add　画面の更新されてたらtrue
        ' The same session key is written on every load. Loading any other record anywhere in the
        ' user's session replaces this entry.
        Session("UpdChk") = gupdchk                  '20160226Add　画面の更新されてたらtrue

        ' This function never returns False. Any failure above reaches the caller as an exception
        ' instead.
        Return (True)

    End Function


End Class
