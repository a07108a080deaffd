Imports System
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Telerik.WebControls

Namespace Dock.Examples.HandlingControls
Public Class DefaultVB
    Inherits Telerik.QuickStart.XhtmlPage

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setting the event hadler for the "update" button located within the RadDockableObject.LayoutTemplate.
        'The RadDockableObject.LayoutTemplate is located between the <template></template> tags - in .aspx file.
        Dim ButtonUpdate As Button = CType(Me.RadDockableObject1.FindControl("ButtonUpdate"), Button)
        ' A handler added with AddHandler is not remembered between requests. It must be attached
        ' on every request, postbacks included, and before postback events are raised, or the
        ' templated button's click is lost.
        AddHandler ButtonUpdate.Click, AddressOf ButtonUpdate_Click
        If Not Page.IsPostBack Then
            Dim tb1 As TextBox = CType(Me.RadDockableObject1.FindControl("TextBox1"), TextBox)
            ' Setting the text only on the first request keeps what the user typed across
            ' postbacks.
            tb1.Text = "some text"
        End If
    End Sub

#Region "Web Form Designer generated code"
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

    Private Sub ButtonUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'This event handler will be fired during the PostBack cycle, so it's meant to handle the click on the ButtonUpdate as well.
        'Find the TextBox control within the RadDockableObject.LayoutTemplate.
        Dim t1 As TextBox = CType(Me.RadDockableObject1.FindControl("TextBox1"), TextBox)
        ' Find the Panel control within the RadDockableObject.LayoutTemplate.
        Dim pnlWhereLabelGoes As Panel = CType(Me.RadDockableObject1.FindControl("Label1"), Panel)
        ' Clear previous output in the Panel.
        pnlWhereLabelGoes.Controls.Clear()
        ' The label is added dynamically and not recreated later, so its text shows only in the
        ' response to the click.
        Dim l1 As New Label
        ' Set the Label's text tot the text of the TextBox.
        l1.Text = t1.Text
        ' Add Label to Panel.
        pnlWhereLabelGoes.Controls.Add(l1)
    End Sub

    ''' <summary>
    ''' No Handles clause here, so this is wired from markup. Several buttons can share it, and the
    ''' sender's ID tells them apart.
    ''' </summary>
    Protected Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim bt As Button = CType(sender, Button)
        ' The control with ID "Label2" is a Panel, as in the other template.
        Dim pnl1 As Panel = CType(Me.RadDockableObject2.FindControl("Label2"), Panel)
        pnl1.Controls.Clear()
        Dim l2 As New Label
        l2.Text = String.Format("[{0}] clicked at {1}", bt.ID, DateTime.Now.ToLongTimeString)
        pnl1.Controls.Add(l2)
    End Sub

    Protected RadDockableObject1 As RadDockableObject
    Protected RadDockingManager1 As RadDockingManager
    Protected RadDockingZone1 As RadDockingZone
    Protected RadDockingZone2 As RadDockingZone
    Protected RadDockableObject2 As RadDockableObject

End Class
End Namespace
