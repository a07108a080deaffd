Imports System
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Telerik.WebControls

Namespace Dock.Examples.DockingZoneExpandAll
''' <summary>
''' All expand settings live in markup. The fields mirror the control IDs in the .aspx.
''' </summary>
Public Class DefaultVB
    Inherits Telerik.QuickStart.XhtmlPage

    ''' <summary>
    ''' Empty by design. The page has no server-side logic.
    ''' </summary>
    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

#Region "Web Form Designer Generated Code"

    'This call is required by the Web Form Designer.
    Protected Overrides Sub OnInit(ByVal e As EventArgs)
        '
        'CODEGEN: This method call is required by the Web Form Designer
        'Do not modify it using the code editor.
        '
        InitializeComponent()
        MyBase.OnInit(e)
    End Sub

    'Required method for Designer support - do not modify
    'the contents of this method with the code editor.
    Private Sub InitializeComponent()
    End Sub

#End Region

    Protected RadDockingManager1 As RadDockingManager
    Protected RadDockableObject1 As RadDockableObject
    Protected RadDockableObject2 As RadDockableObject
    Protected RadDockingZone1 As RadDockingZone
    Protected RadDockableObject3 As RadDockableObject
    Protected RadDockableObject4 As RadDockableObject
    Protected RadDockingZone2 As RadDockingZone
End Class
End Namespace
