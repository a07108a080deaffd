Namespace DockEnabled
    
    Partial Public Class [DefaultVB]
    
        '''<summary>
        '''RadDockingManager1 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated field.
        '''To modify move field declaration from designer file to code-behind file.
        '''</remarks>
        Protected RadDockingManager1 As Global.Telerik.WebControls.RadDockingManager
        
        '''<summary>
        '''RadDockingZone1 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated field.
        '''To modify move field declaration from designer file to code-behind file.
        '''</remarks>
        Protected RadDockingZone1 As Global.Telerik.WebControls.RadDockingZone
        
        '''<summary>
        '''RadDockingZone2 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated field.
        '''To modify move field declaration from designer file to code-behind file.
        '''</remarks>
        Protected RadDockingZone2 As Global.Telerik.WebControls.RadDockingZone
        
        '''<summary>
        '''RadDockableObject1 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated field.
        '''To modify move field declaration from designer file to code-behind file.
        '''</remarks>
        Protected RadDockableObject1 As Global.Telerik.WebControls.RadDockableObject
        
        '''<summary>
        '''RadDockableObject2 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated field.
        '''To modify move field declaration from designer file to code-behind file.
        '''</remarks>
        Protected RadDockableObject2 As Global.Telerik.WebControls.RadDockableObject
        
        '''<summary>
        '''RadDockableObject3 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated field.
        '''To modify move field declaration from designer file to code-behind file.
        '''</remarks>
        Protected RadDockableObject3 As Global.Telerik.WebControls.RadDockableObject
        
        '''<summary>
        '''RadDockableObject4 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated field.
        '''To modify move field declaration from designer file to code-behind file.
        '''</remarks>
        Protected RadDockableObject4 As Global.Telerik.WebControls.RadDockableObject
        
        '''<summary>
        '''chkBoxEnableManager control.
        '''</summary>
        '''<remarks>
        '''Auto-generated field.
        '''To modify move field declaration from designer file to code-behind file.
        '''</remarks>
        Protected chkBoxEnableManager As Global.System.Web.UI.WebControls.CheckBox
        
        '''<summary>
        '''chkBoxEnableZone1 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated field.
        '''To modify move field declaration from designer file to code-behind file.
        '''</remarks>
        Protected chkBoxEnableZone1 As Global.System.Web.UI.WebControls.CheckBox
        
        '''<summary>
        '''chkBoxEnableZone2 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated field.
        '''To modify move field declaration from designer file to code-behind file.
        '''</remarks>
        Protected chkBoxEnableZone2 As Global.System.Web.UI.WebControls.CheckBox
        
        '''<summary>
        '''chkBoxEnableObject1 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated field.
        '''To modify move field declaration from designer file to code-behind file.
        '''</remarks>
        Protected chkBoxEnableObject1 As Global.System.Web.UI.WebControls.CheckBox
        
        '''<summary>
        '''chkBoxEnableObject2 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated field.
        '''To modify move field declaration from designer file to code-behind file.
        '''</remarks>
        Protected chkBoxEnableObject2 As Global.System.Web.UI.WebControls.CheckBox
        
        '''<summary>
        '''chkBoxEnableObject3 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated field.
        '''To modify move field declaration from designer file to code-behind file.
        '''</remarks>
        Protected chkBoxEnableObject3 As Global.System.Web.UI.WebControls.CheckBox
        
        '''<summary>
        '''chkBoxEnableObject4 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated field.
        '''To modify move field declaration from designer file to code-behind file.
        '''</remarks>
        Protected chkBoxEnableObject4 As Global.System.Web.UI.WebControls.CheckBox
        
        '''<summary>
        '''chkBoxShowTitleObject1 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated field.
        '''To modify move field declaration from designer file to code-behind file.
        '''</remarks>
        Protected chkBoxShowTitleObject1 As Global.System.Web.UI.WebControls.CheckBox
        
        '''<summary>
        '''chkBoxShowTitleObject2 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated field.
        '''To modify move field declaration from designer file to code-behind file.
        '''</remarks>
        Protected chkBoxShowTitleObject2 As Global.System.Web.UI.WebControls.CheckBox
        
        '''<summary>
        '''chkBoxShowTitleObject3 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated field.
        '''To modify move field declaration from designer file to code-behind file.
        '''</remarks>
        Protected chkBoxShowTitleObject3 As Global.System.Web.UI.WebControls.CheckBox
        
        '''<summary>
        '''chkBoxShowTitleObject4 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated field.
        '''To modify move field declaration from designer file to code-behind file.
        '''</remarks>
        Protected chkBoxShowTitleObject4 As Global.System.Web.UI.WebControls.CheckBox
        
    End Class
End Namespace
