Imports Telerik.WebControls
Imports System.Web.UI.WebControls

Namespace ShowContentWhileDragging
Public Class DefaultVB
    Inherits Telerik.QuickStart.XhtmlPage

    Protected WithEvents ChkShowContentWhileDragging As System.Web.UI.WebControls.CheckBox
    Protected WithEvents ChkShowToolTipWhileDragging As System.Web.UI.WebControls.CheckBox
    Protected RadDockableObject1 As RadDockableObject
    Protected RadDockingZone1 As RadDockingZone
    Protected RadDockingZone2 As RadDockingZone
    Protected RadDockingManager1 As RadDockingManager


    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Copy the manager's settings into the checkboxes only on the first request. On postback
        ' the checkboxes hold the user's choice and must not be overwritten.
        If Not Page.IsPostBack Then

            ChkShowContentWhileDragging.Checked = RadDockingManager1.ShowContentWhileDragging
            ChkShowToolTipWhileDragging.Checked = RadDockingManager1.ShowToolTipWhileDragging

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

    ''' <summary>
    ''' This handler fires only on a postback where the box changed state, and it pushes the new
    ''' value to the manager.
    ''' </summary>
    Private Sub ChkShowContentWhileDragging_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkShowContentWhileDragging.CheckedChanged
        RadDockingManager1.ShowContentWhileDragging = ChkShowContentWhileDragging.Checked
    End Sub

    ''' <summary>
    ''' Same pattern as the content setting, applied to the tooltip shown during a drag.
    ''' </summary>
    Private Sub ChkShowToolTipWhileDragging_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkShowToolTipWhileDragging.CheckedChanged
        RadDockingManager1.ShowToolTipWhileDragging = ChkShowToolTipWhileDragging.Checked
    End Sub
End Class
End Namespace
