' Lets a user rearrange dockable objects, keep that layout in the session and throw it away again.
' On the first request, a layout string already in the session is loaded and docking is switched
' off, so the page opens in view mode. Otherwise the page opens with whatever docking setting the
' markup gives. The Edit, Save and Reset buttons move between the two modes. UpdateButtons derives
' button visibility from DockEnabled each time.
Imports System
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Telerik.WebControls

Namespace Dock.Examples.MyPortal
Public Class DefaultVB
    Inherits Telerik.QuickStart.XhtmlPage

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not Page.IsPostBack Then
            ' Only a saved string counts as a layout, so a first visit keeps the markup's
            ' arrangement and its docking setting.
            If LoadStateFromSession() Then
                EnableEdit(False)
            End If
        End If
        ' Runs on every request, loaded or not, so the buttons are recomputed from DockEnabled
        ' after any postback or handler.
        UpdateButtons()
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
    '
    Private Sub InitializeComponent()
    End Sub

#End Region

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveStateInSession()

        ' Locks docking right after storing, so what the user sees matches the stored layout until
        ' Edit is pressed.
        EnableEdit(False)
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        EnableEdit(True)
    End Sub

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        ResetState()
    End Sub

    Public Sub ResetState()
        Session("MyPortalState") = Nothing
        ' The redirect ends this request and starts a fresh GET, where Page_Load finds no session
        ' entry and the markup layout returns.
        Response.Redirect(Request.Url.AbsoluteUri)
    End Sub

    Public Sub SaveStateInSession()
        Session("MyPortalState") = RadDockingManager1.SaveState()
    End Sub

    Public Function LoadStateFromSession() As Boolean
        Dim state As Object = Session("MyPortalState")
        ' TypeOf also fails on Nothing, so a cleared or never-set key returns False.
        If TypeOf state Is String Then
            RadDockingManager1.LoadState(CType(state, String))
            Return True
        Else
            Return False
        End If
    End Function

    Public Sub EnableEdit(ByVal enabled As Boolean)
        RadDockingManager1.DockEnabled = enabled
        UpdateButtons()
    End Sub

    Public Sub UpdateButtons()
        ' Edit mode shows Save, Reset and the context menus and hides Edit; view mode is the
        ' reverse.
        Dim canEdit As Boolean = RadDockingManager1.DockEnabled
        btnReset.Visible = canEdit
        btnSave.Visible = canEdit
        btnEdit.Visible = Not canEdit
        contextmenuholder.Visible = canEdit ' this holds all the invisible context menus

    End Sub


    Protected WithEvents btnSave As System.Web.UI.WebControls.Button
    Protected WithEvents btnReset As System.Web.UI.WebControls.Button
    Protected WithEvents btnEdit As System.Web.UI.WebControls.Button
    Protected RadDockingManager1 As RadDockingManager
    Protected contextmenuholder As HtmlGenericControl
    Protected RadDockableObject1 As RadDockableObject
    Protected RadDockableObject2 As RadDockableObject
    Protected RadDockingZone1 As RadDockingZone
    Protected Raddockableobject6 As Telerik.WebControls.RadDockableObject
    Protected Raddockingzone2 As Telerik.WebControls.RadDockingZone
    Protected Raddockableobject7 As Telerik.WebControls.RadDockableObject
    Protected Raddockingzone4 As Telerik.WebControls.RadDockingZone
    Protected Raddockableobject8 As Telerik.WebControls.RadDockableObject
    Protected Raddockingzone5 As Telerik.WebControls.RadDockingZone
    Protected Raddockableobject3 As Telerik.WebControls.RadDockableObject
    Protected Raddockableobject4 As Telerik.WebControls.RadDockableObject
    Protected Raddockableobject5 As Telerik.WebControls.RadDockableObject
    Protected Raddockingzone3 As Telerik.WebControls.RadDockingZone

End Class
End Namespace
