Imports System
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Telerik.WebControls

Namespace DockingZoneTypes
''' <summary>
''' The zone types are declared entirely in the .aspx. This class only exposes the zones and the
''' single panel as fields named after their IDs.
''' </summary>
Public Class DefaultVB
    Inherits Telerik.QuickStart.XhtmlPage

    ''' <summary>
    ''' Nothing to set in code. All zone behaviour comes from markup attributes.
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
    Protected RadDockingZone3 As RadDockingZone
    Protected Raddockingzone5 As RadDockingZone
    Protected RadDockingZone1 As RadDockingZone
    Protected Raddockingzone8 As RadDockingZone
    Protected Raddockingzone7 As RadDockingZone
    Protected RadDockingZone2 As RadDockingZone
    Protected Raddockingzone6 As RadDockingZone
    Protected Raddockingzone4 As RadDockingZone
    Protected RadDockableObject1 As RadDockableObject

End Class
End Namespace
