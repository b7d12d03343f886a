Partial Public Class J06001画
    
    '''<summary>
    '''J104815 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J104815 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J104415 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J104415 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J104515 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J104515 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''Label325 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label325 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label326 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label326 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label327 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label327 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label328 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label328 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J1202MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J1202MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J1207MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J1207MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J1208MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J1208MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label332 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label332 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label333 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label333 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label334 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label334 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label335 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label335 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label336 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label336 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label337 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label337 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J1201 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J1201 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J1202 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J1202 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J1207 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J1207 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J1208 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J1208 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J1205 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J1205 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''Label343 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label343 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J1212MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J1212MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J1217MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J1217MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J1218MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J1218MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label347 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label347 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label348 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label348 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label349 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label349 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label350 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label350 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label351 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label351 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label352 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label352 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label353 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label353 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label354 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label354 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label355 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label355 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label356 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label356 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label357 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label357 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J1211 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J1211 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J1212 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J1212 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J1217 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J1217 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J1218 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J1218 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J1215 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J1215 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''Label363 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label363 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label364 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label364 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label365 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label365 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label366 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label366 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J1221 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J1221 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''Label368 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label368 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label369 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label369 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label370 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label370 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label371 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label371 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J2021 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J2021 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''Label373 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label373 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label374 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label374 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label375 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label375 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J200101 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J200101 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J2031 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J2031 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J2042MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J2042MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J2047MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J2047MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J2048MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J2048MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label381 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label381 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label382 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label382 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label383 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label383 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label384 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label384 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label385 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label385 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label386 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label386 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label387 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label387 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label388 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label388 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label389 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label389 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label390 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label390 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label391 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label391 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J200102 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J200102 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''割合区分01 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 割合区分01 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J204001 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J204001 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J204101 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J204101 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J204201 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J204201 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J204701 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J204701 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J204801 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J204801 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J204401 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J204401 As Global.System.Web.UI.WebControls.TextBox
    
End Class
