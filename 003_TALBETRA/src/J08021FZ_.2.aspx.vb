Partial Public Class J08021FZ画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' The body is empty, but Visual Basic still runs the field initializers of this class as part
    ''' of this constructor, right after the implicit call to the base Page constructor. So each
    ''' instance gets its own ClsCommon in cm and its own Param_Struct in pm, and gupdchk is created
    ''' with nine slots, indexes 0 through 8, each starting as Nothing. ASP.NET builds a new page
    ''' instance for each request, so values put into these fields last only for that request.
    ''' Anything that must carry over to the next postback has to be kept somewhere other than these
    ''' fields. Every control field here, such as DIV01, ZFLG01, DIVY701 or NENDO, has no
    ''' initializer, so it is still Nothing while this constructor runs. Code added here must not
    ''' read or set those controls.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' 更新項目チェックテーブル
    ''' </summary>
    ''' <remarks></remarks>
    Dim gupdchk(8) As String

    ''' <summary>
    ''' 共通クラス
    ''' </summary>
    ''' <remarks></remarks>
    Dim cm As New ClsCommon

    ''' <summary>
    ''' パラメータ構造体
    ''' </summary>
    ''' <remarks></remarks>
    Dim pm As New ClsCommon.Param_Struct

    '''<summary>
    '''form1 コントロール。
    '''</summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    '''<summary>
    '''ButtonDefault コントロール。
    '''</summary>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''DIV01 コントロール。
    '''</summary>
    Protected WithEvents DIV01 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV02 コントロール。
    '''</summary>
    Protected WithEvents DIV02 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV03 コントロール。
    '''</summary>
    Protected WithEvents DIV03 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV04 コントロール。
    '''</summary>
    Protected WithEvents DIV04 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV05 コントロール。
    '''</summary>
    Protected WithEvents DIV05 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV06 コントロール。
    '''</summary>
    Protected WithEvents DIV06 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV07 コントロール。
    '''</summary>
    Protected WithEvents DIV07 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV08 コントロール。
    '''</summary>
    Protected WithEvents DIV08 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV09 コントロール。
    '''</summary>
    Protected WithEvents DIV09 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''ZFLG01 コントロール。
    '''</summary>
    Protected WithEvents ZFLG01 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''ZFLG02 コントロール。
    '''</summary>
    Protected WithEvents ZFLG02 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''ZFLG03 コントロール。
    '''</summary>
    Protected WithEvents ZFLG03 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''ZFLG04 コントロール。
    '''</summary>
    Protected WithEvents ZFLG04 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''ZFLG05 コントロール。
    '''</summary>
    Protected WithEvents ZFLG05 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''ZFLG06 コントロール。
    '''</summary>
    Protected WithEvents ZFLG06 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''ZFLG07 コントロール。
    '''</summary>
    Protected WithEvents ZFLG07 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''ZFLG08 コントロール。
    '''</summary>
    Protected WithEvents ZFLG08 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''ZFLG09 コントロール。
    '''</summary>
    Protected WithEvents ZFLG09 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIVY701 コントロール。
    '''</summary>
    Protected WithEvents DIVY701 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIVY702 コントロール。
    '''</summary>
    Protected WithEvents DIVY702 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIVY703 コントロール。
    '''</summary>
    Protected WithEvents DIVY703 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIVY704 コントロール。
    '''</summary>
    Protected WithEvents DIVY704 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIVY705 コントロール。
    '''</summary>
    Protected WithEvents DIVY705 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIVY706 コントロール。
    '''</summary>
    Protected WithEvents DIVY706 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIVY707 コントロール。
    '''</summary>
    Protected WithEvents DIVY707 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIVY708 コントロール。
    '''</summary>
    Protected WithEvents DIVY708 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIVY709 コントロール。
    '''</summary>
    Protected WithEvents DIVY709 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label28 コントロール。
    '''</summary>
    Protected WithEvents Label28 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''NENDO コントロール。
    '''</summary>
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''DIV10 コントロール。
    '''</summary>
    Protected WithEvents DIV10 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV11 コントロール。
    '''</summary>
    Protected WithEvents DIV11 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV12 コントロール。
    '''</summary>
    Protected WithEvents DIV12 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV13 コントロール。
    '''</summary>
    Protected WithEvents DIV13 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV14 コントロール。
    '''</summary>
    Protected WithEvents DIV14 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV15 コントロール。
    '''</summary>
    Protected WithEvents DIV15 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV16 コントロール。
    '''</summary>
    Protected WithEvents DIV16 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV17 コントロール。
    '''</summary>
    Protected WithEvents DIV17 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV18 コントロール。
    '''</summary>
    Protected WithEvents DIV18 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''ZFLG10 コントロール。
    '''</summary>
    Protected WithEvents ZFLG10 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''ZFLG11 コントロール。
    '''</summary>
    Protected WithEvents ZFLG11 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''ZFLG12 コントロール。
    '''</summary>
    Protected WithEvents ZFLG12 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''ZFLG13 コントロール。
    '''</summary>
    Protected WithEvents ZFLG13 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''ZFLG14 コントロール。
    '''</summary>
    Protected WithEvents ZFLG14 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''ZFLG15 コントロール。
    '''</summary>
    Protected WithEvents ZFLG15 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''ZFLG16 コントロール。
    '''</summary>
    Protected WithEvents ZFLG16 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''ZFLG17 コントロール。
    '''</summary>
    Protected WithEvents ZFLG17 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''ZFLG18 コントロール。
    '''</summary>
    Protected WithEvents ZFLG18 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIVY710 コントロール。
    '''</summary>
    Protected WithEvents DIVY710 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIVY711 コントロール。
    '''</summary>
    Protected WithEvents DIVY711 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIVY712 コントロール。
    '''</summary>
    Protected WithEvents DIVY712 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIVY713 コントロール。
    '''</summary>
    Protected WithEvents DIVY713 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIVY714 コントロール。
    '''</summary>
    Protected WithEvents DIVY714 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIVY715 コントロール。
    '''</summary>
    Protected WithEvents DIVY715 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIVY716 コントロール。
    '''</summary>
    Protected WithEvents DIVY716 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIVY717 コントロール。
    '''</summary>
    Protected WithEvents DIVY717 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIVY718 コントロール。
    '''</summary>
    Protected WithEvents DIVY718 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''見出し コントロール。
    '''</summary>
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''DIV19 コントロール。
    '''</summary>
    Protected WithEvents DIV19 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV20 コントロール。
    '''</summary>
    Protected WithEvents DIV20 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV21 コントロール。
    '''</summary>
    Protected WithEvents DIV21 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV22 コントロール。
    '''</summary>
    Protected WithEvents DIV22 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV23 コントロール。
    '''</summary>
    Protected WithEvents DIV23 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV24 コントロール。
    '''</summary>
    Protected WithEvents DIV24 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV25 コントロール。
    '''</summary>
    Protected WithEvents DIV25 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV26 コントロール。
    '''</summary>
    Protected WithEvents DIV26 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV27 コントロール。
    '''</summary>
    Protected WithEvents DIV27 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''ZFLG19 コントロール。
    '''</summary>
    Protected WithEvents ZFLG19 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''ZFLG20 コントロール。
    '''</summary>
    Protected WithEvents ZFLG20 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''ZFLG21 コントロール。
    '''</summary>
    Protected WithEvents ZFLG21 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''ZFLG22 コントロール。
    '''</summary>
    Protected WithEvents ZFLG22 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''ZFLG23 コントロール。
    '''</summary>
    Protected WithEvents ZFLG23 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''ZFLG24 コントロール。
    '''</summary>
    Protected WithEvents ZFLG24 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''ZFLG25 コントロール。
    '''</summary>
    Protected WithEvents ZFLG25 As Global.System.Web.UI.WebControls.TextBox

End Class
