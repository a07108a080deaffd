Namespace Dock.Examples.Default
    Partial Class [DefaultVB]
        Inherits Telerik.QuickStart.XhtmlPage

        Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        End Sub

        ''' <summary>
        ''' InitializeComponent is empty, so this page does nothing in code beyond base
        ''' initialisation.
        ''' </summary>
        Protected Overrides Sub OnInit(ByVal e As EventArgs)
            '
            ' CODEGEN: This call is required by the ASP.NET Web Form Designer.
            '
            InitializeComponent()
            MyBase.OnInit(e)
        End Sub

        '''<summary>
        ''' Required method for Designer support - do not modify
        ''' the contents of this method with the code editor.
        '''</summary>
        Private Sub InitializeComponent()

        End Sub

    End Class
End Namespace
