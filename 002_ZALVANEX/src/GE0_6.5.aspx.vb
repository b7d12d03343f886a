' Resets the colors of a fixed set of controls on this page inside one Boolean function, giving
' each control its own background and a black foreground. Each color comes from
' ColorTranslator.FromHtml reading a hexadecimal string in RRGGBB order. So 0xFFFFFF is white,
' 0xFFFFC0 is a pale yellow (red and green at FF, blue at C0) and 0x000000 is black. The function
' reads no state and has no branches. Whatever colors the controls had before are overwritten, so
' calling it twice gives the same result as calling it once. It returns True on every path.
Imports System.Drawing
Imports Microsoft.ReportingServices
Imports Microsoft.Reporting.WebForms
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls
Imports System.IO.Compression
Imports KL01.KL20.MenuFunctions
Imports KL01.KL20.DBOps
Imports KL01.KL30.SELECTPG
Imports KL01.KL30.HDOps
Imports KL01.KL30.ExcelOps
Imports KL01.KL30.GE0ComFc
Imports KL01.KL30.SAKUSEI

Partial Public Class GE0画6
    Inherits System.Web.UI.Page

    '----------------------------------------------------------
    '   ＢＫカラークリア
    '----------------------------------------------------------
    Private Function BkColorReset() As Boolean
        処理年度.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : 処理年度.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        処理年.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : 処理年.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        処理月.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : 処理月.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        前月参照年度.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : 前月参照年度.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        前月参照年月.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : 前月参照年月.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        ' E04 and the five controls before it go back to white. Only the line written for a
        ' control decides its color here, so a control with no line in this function keeps
        ' whatever colors it last had after a reset.
        E04.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E04.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E08.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E08.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E12.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E12.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E16.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E16.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        ' Every statement builds a new Color from its own string and touches only one control. The
        ' lines do not depend on one another, so reordering them changes nothing. Changing one
        ' string recolors only that control.
        E162.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E162.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        ' E20 and E165 get the pale yellow 0xFFFFC0 rather than white. A reset therefore does not
        ' make every control look the same: each control returns to the color written on its own
        ' line.
        E20.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0") : E20.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E165.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0") : E165.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        ' Each control costs two FromHtml parses per call. Counted through the whole function, 92
        ' controls are reset, so one call performs 184 string-to-color conversions.
        E156.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E156.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E183.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E183.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E29.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E29.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        ' E30 is yellow while E29 just before it is white. Check the string on the exact line when
        ' changing a control's color rather than assuming neighbours match.
        E30.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0") : E30.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E40.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E40.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E41.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E41.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        ' In the run from E40 to E44, E42 and E44 are yellow. E43, E177 and E136 between them stay
        ' white. The lines are not sorted by number (E177 and E136 sit between E43 and E44), so
        ' search by name when editing.
        E42.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0") : E42.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E43.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E43.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E177.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E177.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E136.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E136.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        ' E184, E45 and E46 that follow E44 go back to white, and E47 is the next yellow one.
        E44.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0") : E44.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E184.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E184.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E45.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E45.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E46.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E46.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E47.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0") : E47.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E48.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E48.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        ' E48 to E51 are white and E52 is yellow. Then E137 and E54 to E57 are white, with E58
        ' yellow after them.
        E49.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E49.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E50.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E50.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E51.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E51.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E52.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0") : E52.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E137.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E137.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E54.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E54.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E55.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E55.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E56.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E56.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E57.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E57.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E58.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0") : E58.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E138.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E138.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        ' E60 to E64 and E139 make a run of six yellow controls with no white control between
        ' them. E138 just before them stays white.
        E60.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0") : E60.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E61.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0") : E61.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E62.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0") : E62.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E63.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0") : E63.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E64.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0") : E64.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E139.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0") : E139.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        ' From E66 the lines follow four white controls and then one yellow one. For example, E66
        ' to E69 are white and E70 is yellow, and the same holds for E71 to E75, E76 to E80, E81
        ' to E85 and E86 to E90.
        E66.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E66.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E67.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E67.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E68.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E68.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E69.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E69.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E70.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0") : E70.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E71.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E71.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E72.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E72.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E73.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E73.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E74.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E74.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E75.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0") : E75.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E76.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E76.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E77.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E77.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E78.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E78.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E79.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E79.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E80.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0") : E80.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E81.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E81.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E82.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E82.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E83.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E83.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E84.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E84.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E85.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0") : E85.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E86.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E86.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E87.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E87.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E88.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E88.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E89.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E89.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E90.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0") : E90.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        ' E178 to E181 are white and E182 is yellow. This repeats the four-plus-one grouping with
        ' numbers outside the E66 to E90 sequence.
        E178.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E178.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E179.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E179.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E180.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E180.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E181.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E181.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E182.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0") : E182.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        ' E140 to E143 are white and E144 is yellow. This is the last group that follows the
        ' four-plus-one pattern.
        E140.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E140.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E141.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E141.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E142.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E142.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E143.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : E143.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E144.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0") : E144.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        ' E率1, E率2 and E率3 are all yellow, with no white control in their group.
        E率1.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0") : E率1.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E率2.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0") : E率2.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        E率3.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0") : E率3.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        ' YB9_1 through YB10_2 all return to white.
        YB9_1.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : YB9_1.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        YB9_2.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : YB9_2.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        YB10_1.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : YB10_1.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        ' After the four YB controls, the three 備考１ controls and エラー数 are also reset to white.
        ' エラー表示 is the last control reset and the only one after the E率 group that gets the pale
        ' yellow.
        YB10_2.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : YB10_2.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        備考１01.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : 備考１01.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        備考１02.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : 備考１02.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        備考１03.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : 備考１03.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        エラー数.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF") : エラー数.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        エラー表示.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0") : エラー表示.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")
        ' The result is always True, so a caller cannot use it to tell whether the reset worked.
        ' If any control reference used above is Nothing, its assignment throws before this line
        ' is reached. The caller then gets an exception rather than False, and the controls after
        ' the failing line keep their old colors.
        Return True
    End Function
End Class
