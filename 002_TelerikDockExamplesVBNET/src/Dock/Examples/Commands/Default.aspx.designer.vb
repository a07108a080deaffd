Namespace Dock.Examples.Commands
    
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
        '''MsgPanel control.
        '''</summary>
        '''<remarks>
        '''Auto-generated field.
        '''To modify move field declaration from designer file to code-behind file.
        '''</remarks>
        Protected MsgPanel As Global.System.Web.UI.WebControls.Panel
        
        '''<summary>
        '''labelMsg control.
        '''</summary>
        '''<remarks>
        '''Auto-generated field.
        '''To modify move field declaration from designer file to code-behind file.
        '''</remarks>
        Protected labelMsg As Global.System.Web.UI.WebControls.Label
        
    End Class
End Namespace
