Imports System
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Telerik.WebControls

Namespace SaveLoadState
''' <summary>
''' The saved layout lives in Application state, so one saved arrangement applies to every visitor
''' of the site.
''' </summary>
Public Class DefaultVB
    Inherits Telerik.QuickStart.XhtmlPage


#Region "Page Events"
    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Restore the state stored in the Application state
        If Not Page.IsPostBack Then
            Dim state As Object = Page.Application("RadDockState")
            ' TypeOf is False for Nothing, so before any save or after a reset the layout declared
            ' in markup is used.
            If TypeOf state Is String Then
                RadDockingManager1.LoadState(CType(state, String))
            End If
        End If
    End Sub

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

#Region "Page Controls Event Handlers"

    Private Sub btnSaveState_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveState.Click
        ' Overwrites any earlier saved layout for all users.
        Page.Application("RadDockState") = RadDockingManager1.SaveState()
    End Sub

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        ' Only the next first-time load sees the cleared state. The page currently shown keeps its
        ' layout.
        Page.Application("RadDockState") = Nothing
    End Sub

#End Region

    Protected RadDockingManager1 As RadDockingManager
    Protected RadDockableObject1 As RadDockableObject
    Protected RadDockableObject2 As RadDockableObject
    Protected RadDockingZone1 As RadDockingZone
    Protected RadDockingZone2 As RadDockingZone
    Protected WithEvents btnSaveState As System.Web.UI.WebControls.Button
    Protected WithEvents btnReset As System.Web.UI.WebControls.Button

End Class
End Namespace
