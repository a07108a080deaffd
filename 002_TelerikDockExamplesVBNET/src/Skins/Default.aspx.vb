Imports Telerik.WebControls
Imports System
Imports System.Collections
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.IO
Imports System.Web.UI.HtmlControls


Namespace Skins
Public Class DefaultVB
    Inherits Telerik.QuickStart.XhtmlPage


    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Binding only on the first request keeps the posted selection on postbacks, so
        ' SelectedIndexChanged can compare it against view state and fire.
        If Not Page.IsPostBack Then

            'Load the skins the folder 
            Dim baseDirectory As String = Server.MapPath(RadDockingManager1.SkinsPath)
            Dim dir As New DirectoryInfo(baseDirectory)
            Dim arrDirs As New ArrayList

            ' Enumerate each subdirectory 
            Dim drCurrent As DirectoryInfo
            ' Each subdirectory of SkinsPath becomes one skin choice, so adding a skin folder adds
            ' a radio button with no code change.
            For Each drCurrent In dir.GetDirectories()
                arrDirs.Add(drCurrent)
            Next

            Me.RadioButtonList1.DataSource = arrDirs
            Me.RadioButtonList1.DataBind()

            ' The manager's current Skin must match one of the folder values. FindByValue returns
            ' Nothing otherwise, and setting Selected then throws.
            Dim item As ListItem = RadioButtonList1.Items.FindByValue(RadDockingManager1.Skin)
            item.Selected = True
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

    End Sub

#End Region


    Protected RadDockingManager1 As RadDockingManager
    Protected WithEvents RadioButtonList1 As System.Web.UI.WebControls.RadioButtonList
    Protected RadDockableObject1 As RadDockableObject
    Protected RadDockableObject2 As RadDockableObject
    Protected RadDockingZone1 As RadDockingZone
    Protected RadDockingZone2 As RadDockingZone


    Protected Sub RadioButtonList1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButtonList1.SelectedIndexChanged
        ' The item value is the skin name, so it can be assigned to Skin directly.
        Me.RadDockingManager1.Skin = RadioButtonList1.Items(RadioButtonList1.SelectedIndex).Value
    End Sub

    Private Sub DefaultVB_PreRender(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.PreRender
        Dim li As ListItem
        For Each li In Me.RadioButtonList1.Items
            ' This runs on every request after the change handler. Text is rebuilt each time while
            ' Value stays the skin name, so each skin needs a thumbnails/<skin>.gif file. The
            ' onclick passes image clicks to the parent element so the radio button gets selected.
            li.Text = String.Format("<img src='thumbnails/{0}.gif' alt='' onclick='if(this.parentNode.click)this.parentNode.click();'/> {0}", li.Value)
        Next
    End Sub

End Class
End Namespace
