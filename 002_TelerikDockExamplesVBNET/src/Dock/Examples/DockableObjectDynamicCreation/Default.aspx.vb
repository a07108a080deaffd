Imports Telerik.WebControls
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace Dock.Examples.DockableObjectDynamicCreation
    Partial Class [DefaultVB]
        Inherits Telerik.QuickStart.XhtmlPage

        Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        End Sub

        Protected Overrides Sub OnInit(ByVal e As EventArgs)
            '
            ' CODEGEN: This call is required by the ASP.NET Web Form Designer.
            '
            InitializeComponent()
            MyBase.OnInit(e)

            ' The objects are rebuilt on every request, including postbacks, after base Init.
            ' Created this early, they exist before view state loads and before the button's
            ' postback events are raised.
            CreateDockableObjects()
        End Sub

        '''<summary>
        ''' Required method for Designer support - do not modify
        ''' the contents of this method with the code editor.
        '''</summary>
        Private Sub InitializeComponent()

        End Sub

        Public Sub CreateDockableObjects()
            Dim dockableObject1 As RadDockableObject = CreateDockableObjectFromAscx()
            Dim dockableObject2 As RadDockableObject = CreateDockableObjectFromControls()

            RadDockingZone1.Controls.Add(dockableObject1)
            RadDockingZone2.Controls.Add(dockableObject2)
        End Sub

        Public Function CreateDockableObjectFromAscx() As RadDockableObject
            ' The ID must be the same on every request so view state and postback events map back
            ' to the rebuilt object.
            Dim dockableObject As New RadDockableObject()

            'Set ID
            dockableObject.ID = "RadDockableObject1"

            'Set Title
            dockableObject.Text = "Object 1"

            'Load Ascx file and assign its controltemplate as the content of the Object 
            '(could be used in conjunction with normal ascx web controls)
            'Note: Be sure to specify the path to the user control file properly
            dockableObject.ContentTemplate = Page.LoadTemplate("WebUserControl1.ascx")

            Return dockableObject
        End Function

        Public Function CreateDockableObjectFromControls() As RadDockableObject
            Dim dockableObject As New RadDockableObject()

            dockableObject.Text = "Object 2"

            ' This is the second object, but its ID is "RadDockableObject3". Any lookup by ID must
            ' use that value.
            dockableObject.ID = "RadDockableObject3"

            Dim helloLabel As New Label()
            helloLabel.Text = "Hallo, world!"
            Dim postbackButton As New Button()
            postbackButton.Text = "Try Postback"

            ' The object has no template, so its content is the controls added to Container in
            ' this order: label, line breaks, button.
            dockableObject.Container.Controls.Add(helloLabel)
            dockableObject.Container.Controls.Add(New LiteralControl("<br/><br/>"))
            dockableObject.Container.Controls.Add(postbackButton)

            Return dockableObject
        End Function
    End Class
End Namespace
