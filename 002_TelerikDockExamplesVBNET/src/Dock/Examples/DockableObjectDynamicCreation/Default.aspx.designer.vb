Namespace Dock.Examples.DockableObjectDynamicCreation
    
    Partial Public Class [DefaultVB]
    
        '''<summary>
        '''RadDockingZone1 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated field.
        '''To modify move field declaration from designer file to code-behind file.
        '''</remarks>
        Protected RadDockingZone1 As Global.Telerik.WebControls.RadDockingZone
        
        '''<summary>
        '''RadDockingManager1 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated field.
        '''To modify move field declaration from designer file to code-behind file.
        '''</remarks>
        Protected RadDockingManager1 As Global.Telerik.WebControls.RadDockingManager
        
        '''<summary>
        '''RadDockingZone2 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated field.
        '''To modify move field declaration from designer file to code-behind file.
        '''</remarks>
        Protected RadDockingZone2 As Global.Telerik.WebControls.RadDockingZone
        
    End Class
End Namespace
