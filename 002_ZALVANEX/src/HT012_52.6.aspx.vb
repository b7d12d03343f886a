' Restores the look of a web page's input controls by overwriting each control's background and
' text color with fixed values parsed from hexadecimal strings through ColorTranslator.FromHtml.
' The one function sets both properties on every control it touches, so any colors assigned
' earlier in the request are replaced in a single pass. Most controls get background "0xFFFFFF",
' while DIV, the last control of each numbered block and the error display get "0xFFFFC0"; every
' text color ends up as "0x000000". The function keeps no state of its own and always returns
' True. Option Strict On makes the compiler reject implicit narrowing conversions and late binding
' in this file.
Option Strict On
Imports System.Data.SqlClient
Imports System.Drawing

Partial Public Class HT012画52
    Inherits System.Web.UI.Page

    ''' <summary>標準の文字色（黒）</summary>
    Private Const 標準文字色 As String = "0x000000"

    ''' <summary>
    ''' コントロールの背景色を標準色に戻す
    ''' </summary>
    Private Function BkColorReset() As Boolean

        ' DIV takes background "0xFFFFC0", the same value given below to the closing control of
        ' each block and to the error display, rather than the "0xFFFFFF" that most controls
        ' receive.
        Me.DIV.BackColor = ColorTranslator.FromHtml("0xFFFFC0")
        ' Only DIV reads its text color from 標準文字色; every other control passes the literal
        ' "0x000000", so changing the constant alters DIV alone and the other lines have to be
        ' edited separately to stay in step.
        Me.DIV.ForeColor = ColorTranslator.FromHtml(標準文字色)

        ' Each control gets two assignments, background then text, so it ends in the same colors
        ' whatever was assigned to either property before. FromHtml parses the string again on
        ' every call and returns a Color value, so the order of these pairs has no effect on the
        ' result.
        Me.H091.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H091.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H092.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H092.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H094.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H094.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H095.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H095.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H1061.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H1061.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H096.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H096.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H1062.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H1062.ForeColor = ColorTranslator.FromHtml("0x000000")
        ' H098 closes the first block, H091 to H1062, and unlike the seven before it gets
        ' "0xFFFFC0". The same pattern of eight controls ending in one "0xFFFFC0" control repeats
        ' for H118, H1088, H1098, H679, H699, H709, H729, H739 and H759.
        Me.H098.BackColor = ColorTranslator.FromHtml("0xFFFFC0")
        Me.H098.ForeColor = ColorTranslator.FromHtml("0x000000")
        ' H1063 sits between two blocks and is reset like an ordinary field with "0xFFFFFF"; H1073
        ' further down is placed and treated the same way.
        Me.H1063.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H1063.ForeColor = ColorTranslator.FromHtml("0x000000")
        ' The H111 to H118 block mirrors the first one: positions five and seven hold H1071 and
        ' H1072, just as H1061 and H1062 fill those positions above.
        Me.H111.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H111.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H112.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H112.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H114.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H114.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H115.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H115.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H1071.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H1071.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H116.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H116.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H1072.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H1072.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H118.BackColor = ColorTranslator.FromHtml("0xFFFFC0")
        Me.H118.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H1073.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H1073.ForeColor = ColorTranslator.FromHtml("0x000000")
        ' H1081 to H1088, and the H1091 to H1098 block that follows, run in plain numeric order,
        ' with only the eighth member of each taking "0xFFFFC0".
        Me.H1081.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H1081.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H1082.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H1082.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H1083.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H1083.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H1084.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H1084.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H1085.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H1085.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H1086.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H1086.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H1087.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H1087.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H1088.BackColor = ColorTranslator.FromHtml("0xFFFFC0")
        Me.H1088.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H1091.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H1091.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H1092.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H1092.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H1093.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H1093.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H1094.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H1094.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H1095.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H1095.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H1096.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H1096.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H1097.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H1097.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H1098.BackColor = ColorTranslator.FromHtml("0xFFFFC0")
        Me.H1098.ForeColor = ColorTranslator.FromHtml("0x000000")
        ' From here each block joins six H6xx or H7xx controls with two H11xx controls, for
        ' example H674 to H677, H1101, H678, H1102, H679. The H11xx numbers rise by ten per block:
        ' 1101, 1111, 1121, 1131, 1141 and 1151.
        Me.H674.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H674.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H675.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H675.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H676.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H676.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H677.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H677.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H1101.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H1101.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H678.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H678.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H1102.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H1102.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H679.BackColor = ColorTranslator.FromHtml("0xFFFFC0")
        Me.H679.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H694.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H694.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H695.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H695.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H696.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H696.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H697.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H697.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H1111.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H1111.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H698.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H698.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H1112.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H1112.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H699.BackColor = ColorTranslator.FromHtml("0xFFFFC0")
        Me.H699.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H704.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H704.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H705.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H705.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H706.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H706.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H707.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H707.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H1121.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H1121.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H708.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H708.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H1122.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H1122.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H709.BackColor = ColorTranslator.FromHtml("0xFFFFC0")
        Me.H709.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H724.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H724.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H725.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H725.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H726.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H726.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H727.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H727.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H1131.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H1131.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H728.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H728.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H1132.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H1132.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H729.BackColor = ColorTranslator.FromHtml("0xFFFFC0")
        Me.H729.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H734.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H734.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H735.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H735.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H736.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H736.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H737.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H737.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H1141.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H1141.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H738.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H738.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H1142.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H1142.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H739.BackColor = ColorTranslator.FromHtml("0xFFFFC0")
        Me.H739.ForeColor = ColorTranslator.FromHtml("0x000000")
        ' H754 to H759 with H1151 and H1152 is the last eight-control block; after it only single
        ' controls remain.
        Me.H754.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H754.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H755.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H755.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H756.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H756.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H757.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H757.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H1151.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H1151.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H758.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H758.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H1152.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H1152.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H759.BackColor = ColorTranslator.FromHtml("0xFFFFC0")
        Me.H759.ForeColor = ColorTranslator.FromHtml("0x000000")
        ' H1161 and H1171 stand outside any block and both receive "0xFFFFFF", so no "0xFFFFC0"
        ' control follows them.
        Me.H1161.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H1161.ForeColor = ColorTranslator.FromHtml("0x000000")
        Me.H1171.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.H1171.ForeColor = ColorTranslator.FromHtml("0x000000")
        ' The error count control is reset to "0xFFFFFF" like an ordinary field, not to the
        ' background used by the error display on the next line.
        Me.エラー数.BackColor = ColorTranslator.FromHtml("0xFFFFFF")
        Me.エラー数.ForeColor = ColorTranslator.FromHtml("0x000000")
        ' The error display ends the sequence with "0xFFFFC0", the same background as DIV and the
        ' block-closing controls, so after a reset its colors do not depend on anything assigned
        ' to it earlier.
        Me.エラー表示.BackColor = ColorTranslator.FromHtml("0xFFFFC0")
        Me.エラー表示.ForeColor = ColorTranslator.FromHtml("0x000000")

        ' No step here can report failure, so the result is always True, and callers that test it
        ' will never see False.
        Return True

    End Function

End Class
