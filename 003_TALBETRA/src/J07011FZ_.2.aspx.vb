' Declares the server controls of one ASP.NET Web Forms page as fields of a partial class that
' inherits Page, plus two private fields for the page's own logic. The controls are one form, one
' button, sixty numbered text boxes and twelve labels. ASP.NET builds a new page object for each
' request. So the two plain fields start fresh every time and hold nothing between postbacks.
Partial Public Class J07011FZ画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Protected access lets the page class generated from the markup assign these fields.
    ''' WithEvents lets any Handles clause in this class subscribe to the controls' events. The
    ''' Global prefix makes System resolve to the framework root even if a nested namespace named
    ''' System is in scope.
    ''' </summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button
    ''' <summary>
    ''' The text boxes run DIV01 through DIV60 with no gaps, with labels placed between DIV15 and
    ''' DIV16 and between DIV30 and DIV31. Each field binds by matching its name to a control ID in
    ''' the markup. A rename on one side only leaves the field Nothing at run time.
    ''' </summary>
    Protected WithEvents DIV01 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV02 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV03 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV04 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV05 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV06 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV07 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV08 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV09 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV10 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV11 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV12 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV13 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV14 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV15 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents Label16 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 前年MSG As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' The numbering continues from DIV15, so the labels declared above do not break the sequence.
    ''' </summary>
    Protected WithEvents DIV16 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV17 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV18 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV19 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV20 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV21 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV22 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV23 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV24 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV25 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV26 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV27 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV28 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV29 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV30 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label
    Protected WithEvents DIV31 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV32 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV33 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV34 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV35 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV36 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV37 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV38 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV39 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV40 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV41 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV42 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV43 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV44 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV45 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV46 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV47 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV48 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV49 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV50 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV51 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV52 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV53 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV54 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV55 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV56 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV57 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV58 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV59 As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents DIV60 As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' These labels are declared out of numeric order. Order here has no effect, because each field
    ''' is matched to its control by name alone.
    ''' </summary>
    Protected WithEvents Label72 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label18 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label20 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label36 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label38 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label40 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label71 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label73 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label74 As Global.System.Web.UI.WebControls.Label

    ''' <summary>
    ''' In Visual Basic, the number in the declaration is the upper bound. This array therefore
    ''' holds nine entries, indices 0 through 8, and each is Nothing until assigned. Declaring it
    ''' with Dim at class level makes it Private to this page class.
    ''' </summary>
    Dim gupdchk(8) As String                       ' グループ更新権限チェック項目
    ''' <summary>
    ''' The object is created with each page instance, so every request gets its own ClsCommon.
    ''' Nothing stored in it carries over to the next postback unless it is saved elsewhere.
    ''' </summary>
    Dim cm As New ClsCommon                        ' 共通クラス

End Class
