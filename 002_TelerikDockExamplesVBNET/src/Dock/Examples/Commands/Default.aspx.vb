' Handles server-side commands from two dockable objects. Each object's Command event goes to its
' own small handler, which passes it on to one shared method. That method builds a message naming
' the command and the object, then shows it in a label.
Imports Telerik.WebControls
Namespace Dock.Examples.Commands
    Partial Class [DefaultVB]
        Inherits Telerik.QuickStart.XhtmlPage

        Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            
        End Sub

        ''' <summary>
        ''' WithEvents is what lets the Handles clause below attach to this object's Command event.
        ''' </summary>
        Protected WithEvents RadDockableObject1 As RadDockableObject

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

        Private Sub RadDockableObject_Command1(ByVal sender As Object, ByVal e As EventArgs) Handles RadDockableObject1.Command
            RadDockableObject_Command(sender, e)
        End Sub

        Protected WithEvents RadDockableObject2 As RadDockableObject
        Private Sub RadDockableObject_Command2(ByVal sender As Object, ByVal e As EventArgs) Handles RadDockableObject2.Command
            RadDockableObject_Command(sender, e)
        End Sub


        ''' <summary>
        ''' Both objects share this method, so the object's ID is the only thing in the message that
        ''' tells them apart. The event arrives as plain EventArgs and is cast to
        ''' RadDockableObjectCommandEventArgs to reach the command.
        ''' </summary>
        Private Sub RadDockableObject_Command(ByVal sender As Object, ByVal e As EventArgs)

            Dim dockableObject As RadDockableObject = CType(sender, RadDockableObject)
            Dim args As RadDockableObjectCommandEventArgs = CType(e, RadDockableObjectCommandEventArgs)

            ' Example: a command named Pin on RadDockableObject2 gives "Command
            ' <strong>Pin</strong> of <strong>RadDockableObject2</strong> has executed on the
            ' server."
            Dim msg As String = String.Format("Command <strong>{0}</strong> of <strong>{1}</strong> has executed on the server.", args.Command.Name, dockableObject.ID)

            labelMsg.Text = msg
        End Sub
    End Class
End Namespace
