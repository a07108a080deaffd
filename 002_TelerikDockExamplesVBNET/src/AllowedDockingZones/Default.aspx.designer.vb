Namespace AllowedDockingZones
    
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
        '''RadDockableObject2 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated field.
        '''To modify move field declaration from designer file to code-behind file.
        '''</remarks>
        Protected RadDockableObject2 As Global.Telerik.WebControls.RadDockableObject
        
        '''<summary>
        '''Raddockableobject3 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated field.
        '''To modify move field declaration from designer file to code-behind file.
        '''</remarks>
        Protected Raddockableobject3 As Global.Telerik.WebControls.RadDockableObject
        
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
        '''Raddockableobject4 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated field.
        '''To modify move field declaration from designer file to code-behind file.
        '''</remarks>
        Protected Raddockableobject4 As Global.Telerik.WebControls.RadDockableObject
        
        '''<summary>
        '''RadDockingZone3 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated field.
        '''To modify move field declaration from designer file to code-behind file.
        '''</remarks>
        Protected RadDockingZone3 As Global.Telerik.WebControls.RadDockingZone
        
        '''<summary>
        '''RadDockingZone4 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated field.
        '''To modify move field declaration from designer file to code-behind file.
        '''</remarks>
        Protected RadDockingZone4 As Global.Telerik.WebControls.RadDockingZone
        
        '''<summary>
        '''RadDockableObject1 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated field.
        '''To modify move field declaration from designer file to code-behind file.
        '''</remarks>
        Protected RadDockableObject1 As Global.Telerik.WebControls.RadDockableObject
        
    End Class
End Namespace
