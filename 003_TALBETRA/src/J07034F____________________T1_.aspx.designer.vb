Option Strict On
Option Explicit On


Partial Public Class J07034F画
    Inherits System.Web.UI.Page
    
    '''<summary>
    '''Label1023 сѓ│сЃ│сЃѕсЃГсЃ╝сЃФсђѓ
    '''</summary>
    '''<remarks>
    '''Ŕç¬тІЋућЪТѕљсЂЋсѓїсЂЪсѓ│сЃ╝сЃЅ
    '''С┐«ТГБсЂ»ClassName.aspx.designer.vb сЂФУАїсЂёсђЂТГБсЂЌсЂёТІАт╝хтГљ(*.aspx.vb)сЂФУДБТ▒║ТДІжђатЅ▓Тќ╣т╝Ј: Partial 
    '''</remarks>
    Protected WithEvents Label1023 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1024 сѓ│сЃ│сЃѕсЃГсЃ╝сЃФсђѓ
    '''</summary>
    '''<remarks>
    '''Ŕç¬тІЋућЪТѕљсЂЋсѓїсЂЪсѓ│сЃ╝сЃЅ
    '''С┐«ТГБсЂ»ClassName.aspx.designer.vb сЂФУАїсЂёсђЂТГБсЂЌсЂёТІАт╝хтГљ(*.aspx.vb)сЂФУДБТ▒║ТДІжђатЅ▓Тќ╣т╝Ј: Partial 
    '''</remarks>
    Protected WithEvents Label1024 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1025 сѓ│сЃ│сЃѕсЃГсЃ╝сЃФсђѓ
    '''</summary>
    '''<remarks>
    '''Ŕç¬тІЋућЪТѕљсЂЋсѓїсЂЪсѓ│сЃ╝сЃЅ
    '''С┐«ТГБсЂ»ClassName.aspx.designer.vb сЂФУАїсЂёсђЂТГБсЂЌсЂёТІАт╝хтГљ(*.aspx.vb)сЂФУДБТ▒║ТДІжђатЅ▓Тќ╣т╝Ј: Partial 
    '''</remarks>
    Protected WithEvents Label1025 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1026 сѓ│сЃ│сЃѕсЃГсЃ╝сЃФсђѓ
    '''</summary>
    '''<remarks>
    '''Ŕç¬тІЋућЪТѕљсЂЋсѓїсЂЪсѓ│сЃ╝сЃЅ
    '''С┐«ТГБсЂ»ClassName.aspx.designer.vb сЂФУАїсЂёсђЂТГБсЂЌсЂёТІАт╝хтГљ(*.aspx.vb)сЂФУДБТ▒║ТДІжђатЅ▓Тќ╣т╝Ј: Partial 
    '''</remarks>
    Protected WithEvents Label1026 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1027 сѓ│сЃ│сЃѕсЃГсЃ╝сЃФсђѓ
    '''</summary>
    '''<remarks>
    '''Ŕç¬тІЋућЪТѕљсЂЋсѓїсЂЪсѓ│сЃ╝сЃЅ
    '''С┐«ТГБсЂ»ClassName.aspx.designer.vb сЂФУАїсЂёсђЂТГБсЂЌсЂёТІАт╝хтГљ(*.aspx.vb)сЂФУДБТ▒║ТДІжђатЅ▓Тќ╣т╝Ј: Partial 
    '''</remarks>
    Protected WithEvents Label1027 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J001036 сѓ│сЃ│сЃѕсЃГсЃ╝сЃФсђѓ
    '''</summary>
    '''<remarks>
    '''Ŕç¬тІЋућЪТѕљсЂЋсѓїсЂЪсѓ│сЃ╝сЃЅ
    '''С┐«ТГБсЂ»ClassName.aspx.designer.vb сЂФУАїсЂёсђЂТГБсЂЌсЂёТІАт╝хтГљ(*.aspx.vb)сЂФУДБТ▒║ТДІжђатЅ▓Тќ╣т╝Ј: Partial 
    '''</remarks>
    Protected WithEvents J001036 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001136 сѓ│сЃ│сЃѕсЃГсЃ╝сЃФсђѓ
    '''</summary>
    '''<remarks>
    '''Ŕç¬тІЋућЪТѕљсЂЋсѓїсЂЪсѓ│сЃ╝сЃЅ
    '''С┐«ТГБсЂ»ClassName.aspx.designer.vb сЂФУАїсЂёсђЂТГБсЂЌсЂёТІАт╝хтГљ(*.aspx.vb)сЂФУДБТ▒║ТДІжђатЅ▓Тќ╣т╝Ј: Partial 
    '''</remarks>
    Protected WithEvents J001136 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001236 сѓ│сЃ│сЃѕсЃГсЃ╝сЃФсђѓ
    '''</summary>
    '''<remarks>
    '''Ŕç¬тІЋућЪТѕљсЂЋсѓїсЂЪсѓ│сЃ╝сЃЅ
    '''С┐«ТГБсЂ»ClassName.aspx.designer.vb сЂФУАїсЂёсђЂТГБсЂЌсЂёТІАт╝хтГљ(*.aspx.vb)сЂФУДБТ▒║ТДІжђатЅ▓Тќ╣т╝Ј: Partial 
    '''</remarks>
    Protected WithEvents J001236 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001336 сѓ│сЃ│сЃѕсЃГсЃ╝сЃФсђѓ
    '''</summary>
    '''<remarks>
    '''Ŕç¬тІЋућЪТѕљсЂЋсѓїсЂЪсѓ│сЃ╝сЃЅ
    '''С┐«ТГБсЂ»ClassName.aspx.designer.vb сЂФУАїсЂёсђЂТГБсЂЌсЂёТІАт╝хтГљ(*.aspx.vb)сЂФУДБТ▒║ТДІжђатЅ▓Тќ╣т╝Ј: Partial 
    '''</remarks>
    Protected WithEvents J001336 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001436 сѓ│сЃ│сЃѕсЃГсЃ╝сЃФсђѓ
    '''</summary>
    '''<remarks>
    '''Ŕç¬тІЋућЪТѕљсЂЋсѓїсЂЪсѓ│сЃ╝сЃЅ
    '''С┐«ТГБсЂ»ClassName.aspx.designer.vb сЂФУАїсЂёсђЂТГБсЂЌсЂёТІАт╝хтГљ(*.aspx.vb)сЂФУДБТ▒║ТДІжђатЅ▓Тќ╣т╝Ј: Partial 
    '''</remarks>
    Protected WithEvents J001436 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001536 сѓ│сЃ│сЃѕсЃГсЃ╝сЃФсђѓ
    '''</summary>
    '''<remarks>
    '''Ŕç¬тІЋућЪТѕљсЂЋсѓїсЂЪсѓ│сЃ╝сЃЅ
    '''С┐«ТГБсЂ»ClassName.aspx.designer.vb сЂФУАїсЂёсђЂТГБсЂЌсЂёТІАт╝хтГљ(*.aspx.vb)сЂФУДБТ▒║ТДІжђатЅ▓Тќ╣т╝Ј: Partial 
    '''</remarks>
    Protected WithEvents J001536 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001736 сѓ│сЃ│сЃѕсЃГсЃ╝сЃФсђѓ
    '''</summary>
    '''<remarks>
    '''Ŕç¬тІЋућЪТѕљсЂЋсѓїсЂЪсѓ│сЃ╝сЃЅ
    '''С┐«ТГБсЂ»ClassName.aspx.designer.vb сЂФУАїсЂёсђЂТГБсЂЌсЂёТІАт╝хтГљ(*.aspx.vb)сЂФУДБТ▒║ТДІжђатЅ▓Тќ╣т╝Ј: Partial 
    '''</remarks>
    Protected WithEvents J001736 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001836 сѓ│сЃ│сЃѕсЃГсЃ╝сЃФсђѓ
    '''</summary>
    '''<remarks>
    '''Ŕç¬тІЋућЪТѕљсЂЋсѓїсЂЪсѓ│сЃ╝сЃЅ
    '''С┐«ТГБсЂ»ClassName.aspx.designer.vb сЂФУАїсЂёсђЂТГБсЂЌсЂёТІАт╝хтГљ(*.aspx.vb)сЂФУДБТ▒║ТДІжђатЅ▓Тќ╣т╝Ј: Partial 
    '''</remarks>
    Protected WithEvents J001836 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001936 сѓ│сЃ│сЃѕсЃГсЃ╝сЃФсђѓ
    '''</summary>
    '''<remarks>
    '''Ŕç¬тІЋућЪТѕљсЂЋсѓїсЂЪсѓ│сЃ╝сЃЅ
    '''С┐«ТГБсЂ»ClassName.aspx.designer.vb сЂФУАїсЂёсђЂТГБсЂЌсЂёТІАт╝хтГљ(*.aspx.vb)сЂФУДБТ▒║ТДІжђатЅ▓Тќ╣т╝Ј: Partial 
    '''</remarks>
    Protected WithEvents J001936 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J4090MK сѓ│сЃ│сЃѕсЃГсЃ╝сЃФсђѓ
    '''</summary>
    '''<remarks>
    '''Ŕç¬тІЋућЪТѕљсЂЋсѓїсЂЪсѓ│сЃ╝сЃЅ
    '''С┐«ТГБсЂ»ClassName.aspx.designer.vb сЂФУАїсЂёсђЂТГБсЂЌсЂёТІАт╝хтГљ(*.aspx.vb)сЂФУДБТ▒║ТДІжђатЅ▓Тќ╣т╝Ј: Partial 
    '''</remarks>
    Protected WithEvents J4090MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1038 сѓ│сЃ│сЃѕсЃГсЃ╝сЃФсђѓ
    '''</summary>
    '''<remarks>
    '''Ŕç¬тІЋућЪТѕљсЂЋсѓїсЂЪсѓ│сЃ╝сЃЅ
    '''С┐«ТГБсЂ»ClassName.aspx.designer.vb сЂФУАїсЂёсђЂТГБсЂЌсЂёТІАт╝хтГљ(*.aspx.vb)сЂФУДБТ▒║ТДІжђатЅ▓Тќ╣т╝Ј: Partial 
    '''</remarks>
    Protected WithEvents Label1038 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1039 сѓ│сЃ│сЃѕсЃГсЃ╝сЃФсђѓ
    '''</summary>
    '''<remarks>
    '''Ŕç¬тІЋућЪТѕљсЂЋсѓїсЂЪсѓ│сЃ╝сЃЅ
    '''С┐«ТГБсЂ»ClassName.aspx.designer.vb сЂФУАїсЂёсђЂТГБсЂЌсЂёТІАт╝хтГљ(*.aspx.vb)сЂФУДБТ▒║ТДІжђатЅ▓Тќ╣т╝Ј: Partial 
    '''</remarks>
    Protected WithEvents Label1039 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1040 сѓ│сЃ│сЃѕсЃГсЃ╝сЃФсђѓ
    '''</summary>
    '''<remarks>
    '''Ŕç¬тІЋућЪТѕљсЂЋсѓїсЂЪсѓ│сЃ╝сЃЅ
    '''С┐«ТГБсЂ»ClassName.aspx.designer.vb сЂФУАїсЂёсђЂТГБсЂЌсЂёТІАт╝хтГљ(*.aspx.vb)сЂФУДБТ▒║ТДІжђатЅ▓Тќ╣т╝Ј: Partial 
    '''</remarks>
    Protected WithEvents Label1040 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1041 сѓ│сЃ│сЃѕсЃГсЃ╝сЃФсђѓ
    '''</summary>
    '''<remarks>
    '''Ŕç¬тІЋућЪТѕљсЂЋсѓїсЂЪсѓ│сЃ╝сЃЅ
    '''С┐«ТГБсЂ»ClassName.aspx.designer.vb сЂФУАїсЂёсђЂТГБсЂЌсЂёТІАт╝хтГљ(*.aspx.vb)сЂФУДБТ▒║ТДІжђатЅ▓Тќ╣т╝Ј: Partial 
    '''</remarks>
    Protected WithEvents Label1041 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1042 сѓ│сЃ│сЃѕсЃГсЃ╝сЃФсђѓ
    '''</summary>
    '''<remarks>
    '''Ŕç¬тІЋућЪТѕљсЂЋсѓїсЂЪсѓ│сЃ╝сЃЅ
    '''С┐«ТГБсЂ»ClassName.aspx.designer.vb сЂФУАїсЂёсђЂТГБсЂЌсЂёТІАт╝хтГљ(*.aspx.vb)сЂФУДБТ▒║ТДІжђатЅ▓Тќ╣т╝Ј: Partial 
    '''</remarks>
    Protected WithEvents Label1042 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1043 сѓ│сЃ│сЃѕсЃГсЃ╝сЃФсђѓ
    '''</summary>
    '''<remarks>
    '''Ŕç¬тІЋућЪТѕљсЂЋсѓїсЂЪсѓ│сЃ╝сЃЅ
    '''С┐«ТГБсЂ»ClassName.aspx.designer.vb сЂФУАїсЂёсђЂТГБсЂЌсЂёТІАт╝хтГљ(*.aspx.vb)сЂФУДБТ▒║ТДІжђатЅ▓Тќ╣т╝Ј: Partial 
    '''</remarks>
    Protected WithEvents Label1043 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1044 сѓ│сЃ│сЃѕсЃГсЃ╝сЃФсђѓ
    '''</summary>
    '''<remarks>
    '''Ŕç¬тІЋућЪТѕљсЂЋсѓїсЂЪсѓ│сЃ╝сЃЅ
    '''С┐«ТГБсЂ»ClassName.aspx.designer.vb сЂФУАїсЂёсђЂТГБсЂЌсЂёТІАт╝хтГљ(*.aspx.vb)сЂФУДБТ▒║ТДІжђатЅ▓Тќ╣т╝Ј: Partial 
    '''</remarks>
    Protected WithEvents Label1044 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1045 сѓ│сЃ│сЃѕсЃГсЃ╝сЃФсђѓ
    '''</summary>
    '''<remarks>
    '''Ŕç¬тІЋућЪТѕљсЂЋсѓїсЂЪсѓ│сЃ╝сЃЅ
    '''С┐«ТГБсЂ»ClassName.aspx.designer.vb сЂФУАїсЂёсђЂТГБсЂЌсЂёТІАт╝хтГљ(*.aspx.vb)сЂФУДБТ▒║ТДІжђатЅ▓Тќ╣т╝Ј: Partial 
    '''</remarks>
    Protected WithEvents Label1045 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J4501 сѓ│сЃ│сЃѕсЃГсЃ╝сЃФсђѓ
    '''</summary>
    '''<remarks>
    '''Ŕç¬тІЋућЪТѕљсЂЋсѓїсЂЪсѓ│сЃ╝сЃЅ
    '''С┐«ТГБсЂ»ClassName.aspx.designer.vb сЂФУАїсЂёсђЂТГБсЂЌсЂёТІАт╝хтГљ(*.aspx.vb)сЂФУДБТ▒║ТДІжђатЅ▓Тќ╣т╝Ј: Partial 
    '''</remarks>
    Protected WithEvents J4501 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J4502 сѓ│сЃ│сЃѕсЃГсЃ╝сЃФсђѓ
    '''</summary>
    '''<remarks>
    '''Ŕç¬тІЋућЪТѕљсЂЋсѓїсЂЪсѓ│сЃ╝сЃЅ
    '''С┐«ТГБсЂ»ClassName.aspx.designer.vb сЂФУАїсЂёсђЂТГБсЂЌсЂёТІАт╝хтГљ(*.aspx.vb)сЂФУДБТ▒║ТДІжђатЅ▓Тќ╣т╝Ј: Partial 
    '''</remarks>
    Protected WithEvents J4502 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J4503 сѓ│сЃ│сЃѕсЃГсЃ╝сЃФсђѓ
    '''</summary>
    '''<remarks>
    '''Ŕç¬тІЋућЪТѕљсЂЋсѓїсЂЪсѓ│сЃ╝сЃЅ
    '''С┐«ТГБсЂ»ClassName.aspx.designer.vb сЂФУАїсЂёсђЂТГБсЂЌсЂёТІАт╝хтГљ(*.aspx.vb)сЂФУДБТ▒║ТДІжђатЅ▓Тќ╣т╝Ј: Partial 
    '''</remarks>
    Protected WithEvents J4503 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J4504 сѓ│сЃ│сЃѕсЃГсЃ╝сЃФсђѓ
    '''</summary>
    '''<remarks>
    '''Ŕç¬тІЋућЪТѕљсЂЋсѓїсЂЪсѓ│сЃ╝сЃЅ
    '''С┐«ТГБсЂ»ClassName.aspx.designer.vb сЂФУАїсЂёсђЂТГБсЂЌсЂёТІАт╝хтГљ(*.aspx.vb)сЂФУДБТ▒║ТДІжђатЅ▓Тќ╣т╝Ј: Partial 
    '''</remarks>
    Protected WithEvents J4504 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J4505 сѓ│сЃ│сЃѕсЃГсЃ╝сЃФсђѓ
    '''</summary>
    '''<remarks>
    '''Ŕç¬тІЋућЪТѕљсЂЋсѓїсЂЪсѓ│сЃ╝сЃЅ
    '''С┐«ТГБсЂ»ClassName.aspx.designer.vb сЂФУАїсЂёсђЂТГБсЂЌсЂёТІАт╝хтГљ(*.aspx.vb)сЂФУДБТ▒║ТДІжђатЅ▓Тќ╣т╝Ј: Partial 
    '''</remarks>
    Protected WithEvents J4505 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J4508 сѓ│сЃ│сЃѕсЃГсЃ╝сЃФсђѓ
    '''</summary>
    '''<remarks>
    '''Ŕç¬тІЋућЪТѕљсЂЋсѓїсЂЪсѓ│сЃ╝сЃЅ
    '''С┐«ТГБсЂ»ClassName.aspx.designer.vb сЂФУАїсЂёсђЂТГБсЂЌсЂёТІАт╝хтГљ(*.aspx.vb)сЂФУДБТ▒║ТДІжђатЅ▓Тќ╣т╝Ј: Partial 
    '''</remarks>
    Protected WithEvents J4508 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J4509 сѓ│сЃ│сЃѕсЃГсЃ╝сЃФсђѓ
    '''</summary>
    '''<remarks>
    '''Ŕç¬тІЋућЪТѕљсЂЋсѓїсЂЪсѓ│сЃ╝сЃЅ
    '''С┐«ТГБсЂ»ClassName.aspx.designer.vb сЂФУАїсЂёсђЂТГБсЂЌсЂёТІАт╝хтГљ(*.aspx.vb)сЂФУДБТ▒║ТДІжђатЅ▓Тќ╣т╝Ј: Partial 
    '''</remarks>
    Protected WithEvents J4509 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''Text037 сѓ│сЃ│сЃѕсЃГсЃ╝сЃФсђѓ
    '''</summary>
    '''<remarks>
    '''Ŕç¬тІЋућЪТѕљсЂЋсѓїсЂЪсѓ│сЃ╝сЃЅ
    '''С┐«ТГБсЂ»ClassName.aspx.designer.vb сЂФУАїсЂёсђЂТГБсЂЌсЂёТІАт╝хтГљ(*.aspx.vb)сЂФУДБТ▒║ТДІжђатЅ▓Тќ╣т╝Ј: Partial 
    '''</remarks>
    Protected WithEvents Text037 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    ''' уЎ╗жї▓сЃюсѓ┐сЃ│ сѓ│сЃ│сЃѕсЃГсЃ╝сЃФсђѓ
    '''</summary>
    '''<remarks>
    '''Ŕç¬тІЋућЪТѕљсЂЋсѓїсЂЪсѓ│сЃ╝сЃЅ
    '''С┐«ТГБсЂ»ClassName.aspx.designer.vb сЂФУАїсЂёсђЂТГБсЂЌсЂёТІАт╝хтГљ(*.aspx.vb)сЂФУДБТ▒║ТДІжђатЅ▓Тќ╣т╝Ј: Partial 
    '''</remarks>
    Protected WithEvents 登録ボタン As Global.System.Web.UI.WebControls.Button
    
    '''<summary>
    '''сЃЂсѓДсЃЃсѓ»сЃюсѓ┐сЃ│ сѓ│сЃ│сЃѕсЃГсЃ╝сЃФсђѓ
    '''</summary>
    '''<remarks>
    '''Ŕç¬тІЋућЪТѕљсЂЋсѓїсЂЪсѓ│сЃ╝сЃЅ
    '''С┐«ТГБсЂ»ClassName.aspx.designer.vb сЂФУАїсЂёсђЂТГБсЂЌсЂёТІАт╝хтГљ(*.aspx.vb)сЂФУДБТ▒║ТДІжђатЅ▓Тќ╣т╝Ј: Partial 
    '''</remarks>
    Protected WithEvents ﾁｪｯｸボタン As Global.System.Web.UI.WebControls.Button
    
    '''<summary>
    '''С╗ЋТДўсЃюсѓ┐сЃ│ сѓ│сЃ│сЃѕсЃГсЃ╝сЃФсђѓ
    '''</summary>
    '''<remarks>
    '''Ŕç¬тІЋућЪТѕљсЂЋсѓїсЂЪсѓ│сЃ╝сЃЅ
    '''С┐«ТГБсЂ»ClassName.aspx.designer.vb сЂФУАїсЂёсђЂТГБсЂЌсЂёТІАт╝хтГљ(*.aspx.vb)сЂФУДБТ▒║ТДІжђатЅ▓Тќ╣т╝Ј: Partial 
    '''</remarks>
    Protected WithEvents 仕様ボタン As Global.System.Web.UI.WebControls.Button
    
    '''<summary>
    '''Тѕ╗сѓІсЃюсѓ┐сЃ│ сѓ│сЃ│сЃѕсЃГсЃ╝сЃФсђѓ
    '''</summary>
    '''<remarks>
    '''Ŕç¬тІЋућЪТѕљсЂЋсѓїсЂЪсѓ│сЃ╝сЃЅ
    '''С┐«ТГБсЂ»ClassName.aspx.designer.vb сЂФУАїсЂёсђЂТГБсЂЌсЂёТІАт╝хтГљ(*.aspx.vb)сЂФУДБТ▒║ТДІжђатЅ▓Тќ╣т╝Ј: Partial 
    '''</remarks>
    Protected WithEvents 戻るボタン As Global.System.Web.UI.WebControls.Button
    
    '''<summary>
    '''TCD сѓ│сЃ│сЃѕсЃГсЃ╝сЃФсђѓ
    '''</summary>
    '''<remarks>
    '''Ŕç¬тІЋућЪТѕљсЂЋсѓїсЂЪсѓ│сЃ╝сЃЅ
    '''С┐«ТГБсЂ»ClassName.aspx.designer.vb сЂФУАїсЂёсђЂТГБсЂЌсЂёТІАт╝хтГљ(*.aspx.vb)сЂФУДБТ▒║ТДІжђатЅ▓Тќ╣т╝Ј: Partial 
    '''</remarks>
    Protected WithEvents TCD As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''TNM сѓ│сЃ│сЃѕсЃГсЃ╝сЃФсђѓ
    '''</summary>
    '''<remarks>
    '''Ŕç¬тІЋућЪТѕљсЂЋсѓїсЂЪсѓ│сЃ╝сЃЅ
    '''С┐«ТГБсЂ»ClassName.aspx.designer.vb сЂФУАїсЂёсђЂТГБсЂЌсЂёТІАт╝хтГљ(*.aspx.vb)сЂФУДБТ▒║ТДІжђатЅ▓Тќ╣т╝Ј: Partial 
    '''</remarks>
    Protected WithEvents TNM As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''HCD сѓ│сЃ│сЃѕсЃГсЃ╝сЃФсђѓ
    '''</summary>
    '''<remarks>
    '''Ŕç¬тІЋућЪТѕљсЂЋсѓїсЂЪсѓ│сЃ╝сЃЅ
    '''С┐«ТГБсЂ»ClassName.aspx.designer.vb сЂФУАїсЂёсђЂТГБсЂЌсЂёТІАт╝хтГљ(*.aspx.vb)сЂФУДБТ▒║ТДІжђатЅ▓Тќ╣т╝Ј: Partial 
    '''</remarks>
    Protected WithEvents HCD As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''HNM сѓ│сЃ│сЃѕсЃГсЃ╝сЃФсђѓ
    '''</summary>
    '''<remarks>
    '''Ŕç¬тІЋућЪТѕљсЂЋсѓїсЂЪсѓ│сЃ╝сЃЅ
    '''С┐«ТГБсЂ»ClassName.aspx.designer.vb сЂФУАїсЂёсђЂТГБсЂЌсЂёТІАт╝хтГљ(*.aspx.vb)сЂФУДБТ▒║ТДІжђатЅ▓Тќ╣т╝Ј: Partial 
    '''</remarks>
    Protected WithEvents HNM As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label381 сѓ│сЃ│сЃѕсЃГсЃ╝сЃФсђѓ
    '''</summary>
    '''<remarks>
    '''Ŕç¬тІЋућЪТѕљсЂЋсѓїсЂЪсѓ│сЃ╝сЃЅ
    '''С┐«ТГБсЂ»ClassName.aspx.designer.vb сЂФУАїсЂёсђЂТГБсЂЌсЂёТІАт╝хтГљ(*.aspx.vb)сЂФУДБТ▒║ТДІжђатЅ▓Тќ╣т╝Ј: Partial 
    '''</remarks>
    Protected WithEvents Label381 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label382 сѓ│сЃ│сЃѕсЃГсЃ╝сЃФсђѓ
    '''</summary>
    '''<remarks>
    '''Ŕç¬тІЋућЪТѕљсЂЋсѓїсЂЪсѓ│сЃ╝сЃЅ
    '''С┐«ТГБсЂ»ClassName.aspx.designer.vb сЂФУАїсЂёсђЂТГБсЂЌсЂёТІАт╝хтГљ(*.aspx.vb)сЂФУДБТ▒║ТДІжђатЅ▓Тќ╣т╝Ј: Partial 
    '''</remarks>
    Protected WithEvents Label382 As Global.System.Web.UI.WebControls.Label
    
End Class
