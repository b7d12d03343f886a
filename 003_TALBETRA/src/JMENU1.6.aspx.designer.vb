Option Strict On
Option Explicit On


Partial Public Class JMENU1
    Inherits System.Web.UI.Page

    '''<summary>
    '''SEL_157 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_157 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_158 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_158 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_159 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_159 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_160 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_160 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_232 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_232 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_233 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_233 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_251 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_251 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_252 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_252 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_161 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから 
    ''' デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_161 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_162 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_162 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_163 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_163 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_234 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_234 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_253 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_253 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_164 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_164 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_165 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_165 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_166 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_166 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_167 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_167 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_168 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_168 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_169 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_169 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_170 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_170 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_171 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから 
    ''' デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_171 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_172 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_172 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_173 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_173 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_174 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_174 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_175 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_175 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_176 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_176 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_177 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_177 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_178 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから 
    ''' デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_178 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_235 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_235 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_179 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_179 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_180 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから 
    ''' デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_180 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_236 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_236 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_181 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから 
    ''' デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_181 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_182 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_182 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_183 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから 
    ''' デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_183 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_184 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_184 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_237 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_237 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_185 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_185 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_186 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから 
    ''' デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_186 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_187 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから 
    ''' デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_187 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_188 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから 
    ''' デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_188 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_189 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_189 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_190 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから 
    ''' デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_190 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_191 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_191 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''複保 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 複保 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''複数保険者設定 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 複数保険者設定 As Global.System.Web.UI.WebControls.Button
End Class
