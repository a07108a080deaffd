' Lets the user turn docking on and off for a docking manager, two docking zones and four dockable
' objects, and choose whether each object shows its title bar while disabled. CheckedChanged
' handlers are wired in InitializeComponent during OnInit, and each copies its checkbox into a
' control property during postback event processing. OnPreRender then reads every property back
' into its checkbox, so the boxes show the state the controls ended up with. Four click handlers
' each copy text typed inside an object into a panel in the same object.
Imports System.Web.UI.WebControls

Namespace DockEnabled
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

        End Sub

        ''' <summary>
        ''' PreRender comes after the change and click events in the page cycle, so the read-back
        ''' sees the values the handlers just set. It is done before MyBase.OnPreRender raises the
        ''' PreRender event.
        ''' </summary>
        Protected Overrides Sub OnPreRender(ByVal e As EventArgs)
            UpdateCheckBoxState()
            MyBase.OnPreRender(e)
        End Sub

        '''<summary>
        ''' Required method for Designer support - do not modify
        ''' the contents of this method with the code editor.
        '''</summary>
        Private Sub InitializeComponent()
            AddHandler chkBoxEnableManager.CheckedChanged, AddressOf chkBoxEnableManager_CheckedChanged
            AddHandler chkBoxEnableZone1.CheckedChanged, AddressOf chkBoxEnableZone1_CheckedChanged
            AddHandler chkBoxEnableZone2.CheckedChanged, AddressOf chkBoxEnableZone2_CheckedChanged
            AddHandler chkBoxEnableObject1.CheckedChanged, AddressOf chkBoxEnableObject1_CheckedChanged
            AddHandler chkBoxEnableObject2.CheckedChanged, AddressOf chkBoxEnableObject2_CheckedChanged
            AddHandler chkBoxEnableObject3.CheckedChanged, AddressOf chkBoxEnableObject3_CheckedChanged
            AddHandler chkBoxEnableObject4.CheckedChanged, AddressOf chkBoxEnableObject4_CheckedChanged

            AddHandler chkBoxShowTitleObject1.CheckedChanged, AddressOf Me.chkBoxShowTitleObject1_CheckedChanged
            AddHandler chkBoxShowTitleObject2.CheckedChanged, AddressOf Me.chkBoxShowTitleObject2_CheckedChanged
            AddHandler chkBoxShowTitleObject3.CheckedChanged, AddressOf Me.chkBoxShowTitleObject3_CheckedChanged
            AddHandler chkBoxShowTitleObject4.CheckedChanged, AddressOf Me.chkBoxShowTitleObject4_CheckedChanged
        End Sub

        ''' <summary>
        ''' Every checkbox is overwritten from its control, so the controls decide what the boxes
        ''' show. This also covers values no handler touched, such as the starting state on the
        ''' first request, when no change events run.
        ''' </summary>
        Public Sub UpdateCheckBoxState()
            Me.chkBoxEnableManager.Checked = Me.RadDockingManager1.DockEnabled
            Me.chkBoxEnableZone1.Checked = Me.RadDockingZone1.DockEnabled
            Me.chkBoxEnableZone2.Checked = Me.RadDockingZone2.DockEnabled
            ' Disabled means no flags are set, which this page treats as docking disabled. Any
            ' other combination of flags counts as enabled.
            Me.chkBoxEnableObject1.Checked = Me.RadDockableObject1.DockingMode <> Telerik.WebControls.RadDockingModeFlags.Disabled
            Me.chkBoxEnableObject2.Checked = Me.RadDockableObject2.DockingMode <> Telerik.WebControls.RadDockingModeFlags.Disabled
            Me.chkBoxEnableObject3.Checked = Me.RadDockableObject3.DockingMode <> Telerik.WebControls.RadDockingModeFlags.Disabled
            Me.chkBoxEnableObject4.Checked = Me.RadDockableObject4.DockingMode <> Telerik.WebControls.RadDockingModeFlags.Disabled

            ' These boxes read ShowTitleBarWhenDisabled whatever the DockingMode is, so a box can
            ' stay checked while docking is enabled.
            Me.chkBoxShowTitleObject1.Checked = Me.RadDockableObject1.ShowTitleBarWhenDisabled
            Me.chkBoxShowTitleObject2.Checked = Me.RadDockableObject2.ShowTitleBarWhenDisabled
            Me.chkBoxShowTitleObject3.Checked = Me.RadDockableObject3.ShowTitleBarWhenDisabled
            Me.chkBoxShowTitleObject4.Checked = Me.RadDockableObject4.ShowTitleBarWhenDisabled
        End Sub

        ''' <summary>
        ''' The manager and zone handlers copy the box straight into DockEnabled. Nothing here
        ''' changes the zones or objects when the manager is turned off.
        ''' </summary>
        Private Sub chkBoxEnableManager_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            Me.RadDockingManager1.DockEnabled = Me.chkBoxEnableManager.Checked
        End Sub

        Private Sub chkBoxEnableZone1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            Me.RadDockingZone1.DockEnabled = Me.chkBoxEnableZone1.Checked
        End Sub

        Private Sub chkBoxEnableZone2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            Me.RadDockingZone2.DockEnabled = Me.chkBoxEnableZone2.Checked
        End Sub

        ''' <summary>
        ''' Checking turns on Floating and Docked together, whatever modes the object had before;
        ''' unchecking sets Disabled. An object that was only Docked therefore returns as Floating
        ''' Or Docked after being unchecked and checked again.
        ''' </summary>
        Private Sub chkBoxEnableObject1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            If Me.chkBoxEnableObject1.Checked = True Then
                Me.RadDockableObject1.DockingMode = Telerik.WebControls.RadDockingModeFlags.Floating Or Telerik.WebControls.RadDockingModeFlags.Docked
            Else
                Me.RadDockableObject1.DockingMode = Telerik.WebControls.RadDockingModeFlags.Disabled
            End If
        End Sub

        Private Sub chkBoxEnableObject2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            If Me.chkBoxEnableObject2.Checked = True Then
                Me.RadDockableObject2.DockingMode = Telerik.WebControls.RadDockingModeFlags.Floating Or Telerik.WebControls.RadDockingModeFlags.Docked
            Else
                Me.RadDockableObject2.DockingMode = Telerik.WebControls.RadDockingModeFlags.Disabled
            End If
        End Sub

        Private Sub chkBoxEnableObject3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            If Me.chkBoxEnableObject3.Checked = True Then
                Me.RadDockableObject3.DockingMode = Telerik.WebControls.RadDockingModeFlags.Floating Or Telerik.WebControls.RadDockingModeFlags.Docked
            Else
                Me.RadDockableObject3.DockingMode = Telerik.WebControls.RadDockingModeFlags.Disabled
            End If
        End Sub

        Private Sub chkBoxEnableObject4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            If Me.chkBoxEnableObject4.Checked = True Then
                Me.RadDockableObject4.DockingMode = Telerik.WebControls.RadDockingModeFlags.Floating Or Telerik.WebControls.RadDockingModeFlags.Docked
            Else
                Me.RadDockableObject4.DockingMode = Telerik.WebControls.RadDockingModeFlags.Disabled
            End If
        End Sub

        ''' <summary>
        ''' Finds the text box and the panel by ID inside RadDockableObject1, so those IDs must name
        ''' controls placed in that object. The control with ID Label1 is cast to Panel, and the
        ''' cast throws if it is another type.
        ''' </summary>
        Protected Sub Update1_Click(ByVal sender As Object, ByVal e As EventArgs)
            Dim msgtextbox As TextBox = CType(RadDockableObject1.FindControl("TextBox1"), TextBox)
            Dim msgpanel As Panel = CType(RadDockableObject1.FindControl("Label1"), Panel)
            ' Clearing first leaves a single label, so each click replaces the shown text instead
            ' of adding to it. The label is only built here, so a later postback that does not run
            ' this handler does not recreate it.
            msgpanel.Controls.Clear()
            Dim lbl As New Label()
            lbl.Text = msgtextbox.Text
            msgpanel.Controls.Add(lbl)
        End Sub

        ''' <summary>
        ''' Same lookup and replace as Update1_Click, against RadDockableObject2 with IDs TextBox2
        ''' and Label2.
        ''' </summary>
        Protected Sub Update2_Click(ByVal sender As Object, ByVal e As EventArgs)
            Dim msgtextbox As TextBox = CType(RadDockableObject2.FindControl("TextBox2"), TextBox)
            Dim msgpanel As Panel = CType(RadDockableObject2.FindControl("Label2"), Panel)
            msgpanel.Controls.Clear()
            Dim lbl As New Label()
            lbl.Text = msgtextbox.Text
            msgpanel.Controls.Add(lbl)
        End Sub

        Protected Sub Update3_Click(ByVal sender As Object, ByVal e As EventArgs)
            Dim msgtextbox As TextBox = CType(RadDockableObject3.FindControl("TextBox3"), TextBox)
            Dim msgpanel As Panel = CType(RadDockableObject3.FindControl("Label3"), Panel)
            msgpanel.Controls.Clear()
            Dim lbl As New Label()
            lbl.Text = msgtextbox.Text
            msgpanel.Controls.Add(lbl)
        End Sub

        ''' <summary>
        ''' Same steps again for RadDockableObject4, using TextBox4 and Label4.
        ''' </summary>
        Protected Sub Update4_Click(ByVal sender As Object, ByVal e As EventArgs)
            Dim msgtextbox As TextBox = CType(RadDockableObject4.FindControl("TextBox4"), TextBox)
            Dim msgpanel As Panel = CType(RadDockableObject4.FindControl("Label4"), Panel)
            msgpanel.Controls.Clear()
            Dim lbl As New Label()
            lbl.Text = msgtextbox.Text
            msgpanel.Controls.Add(lbl)
        End Sub

        ''' <summary>
        ''' Each title-bar handler copies its box into ShowTitleBarWhenDisabled and leaves
        ''' DockingMode as it is.
        ''' </summary>
        Private Sub chkBoxShowTitleObject1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            Me.RadDockableObject1.ShowTitleBarWhenDisabled = Me.chkBoxShowTitleObject1.Checked
        End Sub

        Private Sub chkBoxShowTitleObject2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            Me.RadDockableObject2.ShowTitleBarWhenDisabled = Me.chkBoxShowTitleObject2.Checked
        End Sub

        Private Sub chkBoxShowTitleObject3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            Me.RadDockableObject3.ShowTitleBarWhenDisabled = Me.chkBoxShowTitleObject3.Checked
        End Sub

        Private Sub chkBoxShowTitleObject4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            Me.RadDockableObject4.ShowTitleBarWhenDisabled = Me.chkBoxShowTitleObject4.Checked
        End Sub
    End Class
End Namespace
