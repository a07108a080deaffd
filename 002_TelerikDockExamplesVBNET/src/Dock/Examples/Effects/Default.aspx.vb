Imports System
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Telerik.WebControls

Namespace Dock.Examples.Effects
Public Class DefaultVB
    Inherits Telerik.QuickStart.XhtmlPage

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Fill the inputs from the manager only on the first request, so edited values survive
        ' postbacks.
        If Not Page.IsPostBack Then
            chkEffects.Checked = RadDockingManager1.EffectsEnabled
            txtUpdateRate.Text = RadDockingManager1.EffectsUpdateRate.ToString()
            txtDuration.Text = RadDockingManager1.EffectsDuration.ToString()
        End If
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
        AddHandler chkEffects.CheckedChanged, AddressOf chkEffects_CheckedChanged
        AddHandler btnApply.Click, AddressOf btnApply_Click
        AddHandler btnReset.Click, AddressOf btnReset_Click
    End Sub


#End Region

    Private Sub chkEffects_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' A checkbox change also applies the current text box values, so pending rate or duration
        ' edits take effect at the same time.
        RadDockingManager1.EffectsEnabled = chkEffects.Checked
        ApplyEffectsSettings()
    End Sub

    Private Sub btnApply_Click(ByVal sender As Object, ByVal e As EventArgs)
        ApplyEffectsSettings()
    End Sub

    Private Sub btnReset_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Reset restores 50 and 0.3 and refreshes the text boxes. The effects checkbox is left as
        ' it is.
        RadDockingManager1.EffectsUpdateRate = 50
        RadDockingManager1.EffectsDuration = 0.3F

        txtUpdateRate.Text = RadDockingManager1.EffectsUpdateRate.ToString()
        txtDuration.Text = RadDockingManager1.EffectsDuration.ToString()
    End Sub

    Public Sub ApplyEffectsSettings()

        ' Integer.TryParse and Single.TryParse use the server's current culture, as ToString did
        ' when filling the boxes, so the decimal separator in the duration follows that culture.
        ' Empty, non-numeric or out-of-range text in either box changes neither setting, and the
        ' boxes show the ones in force.
        Dim updateRate As Integer
        Dim duration As Single
        If Integer.TryParse(txtUpdateRate.Text, updateRate) AndAlso Single.TryParse(txtDuration.Text, duration) Then
            RadDockingManager1.EffectsUpdateRate = updateRate
            RadDockingManager1.EffectsDuration = duration
        Else
            txtUpdateRate.Text = RadDockingManager1.EffectsUpdateRate.ToString()
            txtDuration.Text = RadDockingManager1.EffectsDuration.ToString()
        End If
    End Sub

    Protected RadDockingManager1 As RadDockingManager
    Protected RadDockingZone3 As RadDockingZone
    Protected RadDockableObject1 As RadDockableObject
    Protected RadDockableObject2 As RadDockableObject
    Protected RadDockableObject3 As RadDockableObject
    Protected RadDockableObject4 As RadDockableObject
    Protected RadDockingZone1 As RadDockingZone
    Protected RadDockingZone2 As RadDockingZone
    Protected Raddockingzone4 As RadDockingZone
    ''' <summary>
    ''' These fields are not WithEvents. Their events are hooked with AddHandler in
    ''' InitializeComponent, which OnInit runs before the base init.
    ''' </summary>
    Protected chkEffects As System.Web.UI.WebControls.CheckBox
    Protected txtUpdateRate As System.Web.UI.WebControls.TextBox
    Protected txtDuration As System.Web.UI.WebControls.TextBox
    Protected btnApply As System.Web.UI.WebControls.Button
    Protected btnReset As System.Web.UI.WebControls.Button
End Class
End Namespace
