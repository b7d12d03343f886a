Partial Public Class 報告選択JF
    Inherits System.Web.UI.Page

    '''<summary>
    '''J_FPD220 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPD220 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J_FPD221 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPD221 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J_FPD222 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPD222 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J_FPDV201 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPDV201 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J_FPDV202 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPDV202 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J_FPDV203 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPDV203 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J_FPDV204 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPDV204 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J_FPDV205 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPDV205 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J_FPDV206 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPDV206 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J_FPDV207 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPDV207 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J_FPDV208 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPDV208 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J_FPDV209 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPDV209 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J_FPDV210 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPDV210 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J_FPDV211 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPDV211 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J_FPDV212 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPDV212 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J_FPDV213 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPDV213 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J_FPDV214 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPDV214 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J_FPDV215 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPDV215 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J_FPDV216 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPDV216 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J_FPDV217 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPDV217 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J_FPDV218 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPDV218 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J_FPDV219 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPDV219 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J_FPDV220 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPDV220 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J_FPDV221 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPDV221 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J_FPDV222 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPDV222 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''印刷F201 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents 印刷F201 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''印刷F202 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents 印刷F202 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''印刷F203 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents 印刷F203 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''印刷F204 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents 印刷F204 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''印刷F205 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents 印刷F205 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''印刷F206 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents 印刷F206 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''印刷F207 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents 印刷F207 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''印刷F208 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents 印刷F208 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''印刷F209 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents 印刷F209 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''印刷F210 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents 印刷F210 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''印刷F211 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents 印刷F211 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''印刷F212 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents 印刷F212 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''印刷F213 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents 印刷F213 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''印刷F214 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents 印刷F214 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''印刷F215 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents 印刷F215 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''印刷F216 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents 印刷F216 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''印刷F217 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents 印刷F217 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''印刷F218 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents 印刷F218 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''印刷F219 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents 印刷F219 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''印刷F220 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents 印刷F220 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''印刷F221 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents 印刷F221 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''印刷F222 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents 印刷F222 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD301 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents HCD301 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD302 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents HCD302 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD303 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents HCD303 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD304 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents HCD304 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD305 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents HCD305 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD306 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents HCD306 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD307 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents HCD307 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD308 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents HCD308 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD309 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents HCD309 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD310 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents HCD310 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD311 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents HCD311 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD312 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents HCD312 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD313 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents HCD313 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD314 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents HCD314 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD315 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents HCD315 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD316 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents HCD316 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD317 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents HCD317 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD318 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents HCD318 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD319 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents HCD319 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD320 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents HCD320 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD321 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents HCD321 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD322 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents HCD322 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM301 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents HNM301 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM302 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents HNM302 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM303 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents HNM303 As Global.System.Web.UI.WebControls.TextBox
End Class
