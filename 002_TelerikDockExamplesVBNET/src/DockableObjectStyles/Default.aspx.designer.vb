Namespace DockableObjectStyles
    
    Partial Public Class DefaultVB
    End Class
End Namespace
