Imports System.Text.RegularExpressions
Imports Telerik.DockExamples.Tests
Imports Xunit

''' <summary>
''' Each page of the VB site, through the running host, as a browser would use it.
''' </summary>
Public Class VBPageTests

    ''' <summary>
    ''' Builds a new client for each call and loads the page once by GET, so every page starts with
    ''' its own client; the path is appended directly to the "vb" site base, so it must not start
    ''' with a slash when that base already ends in one.
    ''' </summary>
    Private Shared Function Open(ByVal path As String) As PageClient
        Dim client As New PageClient()
        client.Get(PageClient.Site("vb") & path)
        Return client
    End Function

    ''' <summary>
    ''' Returns the argument list that the page passes to RadDock.init, which is the client settings
    ''' the tests inspect; the dot does not cross line breaks, so the call must sit on one line, and
    ''' with no match the group value is an empty string, so every later Contains check fails.
    ''' </summary>
    Private Shared Function Settings(ByVal client As PageClient) As String
        Return Regex.Match(client.Html, "RadDock\.init\((.*)\);").Groups(1).Value
    End Function

    ''' <summary>
    ''' Object 1 starts in zone 1 and object 2 in zone 2; the test then moves object 1 to zone 2
    ''' through the manager's field.
    ''' </summary>
    <Fact>
    Public Sub DefaultKeepsAPostedLayout()
        Dim page As PageClient = Open("Dock/Examples/Default/Default.aspx")
        Assert.True(page.InZone("RadDockableObject1", "RadDockingZone1"))
        Assert.True(page.InZone("RadDockableObject2", "RadDockingZone2"))

        ' The arguments are field names, each followed by its value; here the manager field
        ' carries a layout of the form object=zone.
        page.PostBack("RadDockingManager1", "RadDockableObject1=RadDockingZone2")
        ' The second postback sends no layout field, so the check below proves the moved layout is
        ' kept by the page itself and does not only echo the last post.
        page.PostBack()
        Assert.True(page.InZone("RadDockableObject1", "RadDockingZone2"))
        Assert.False(page.InZone("RadDockableObject1", "RadDockingZone1"))
    End Sub

    <Fact>
    Public Sub DockingZoneObjectPosKeepsAPostedLayout()
        Dim page As PageClient = Open("Dock/Examples/DockingZoneObjectPos/Default.aspx")
        ' The layout is posted together with a click of Button1, and the second postback clicks
        ' only the button, so zone 4 must survive a postback that carries no layout.
        page.PostBack("RadDockingManager1", "RadDockableObject1=Raddockingzone4", "Button1", "Postback")
        page.PostBack("Button1", "Postback")
        Assert.True(page.InZone("RadDockableObject1", "Raddockingzone4"))
    End Sub

    <Fact>
    Public Sub AllowedDockingZonesReachTheClient()
        Dim page As PageClient = Open("AllowedDockingZones/Default.aspx")
        ' Object 3 must reach the client with mode 3 and with exactly zones 3 and 4 allowed; the
        ' layout string lists every object with its starting zone, in page order, separated by
        ' semicolons.
        Assert.Contains("id:""Raddockableobject3"",text:""Zones 3 and 4"",mode:3,allowed:[""RadDockingZone3"",""RadDockingZone4""]", Settings(page))
        Assert.Equal("RadDockableObject1=RadDockingZone1;RadDockableObject2=RadDockingZone2;Raddockableobject3=RadDockingZone3;Raddockableobject4=RadDockingZone4", page.Layout)
    End Sub

    <Fact>
    Public Sub BehaviorsRenderEachModeAndNoTitleBarWhenDisabled()
        Dim page As PageClient = Open("Behaviors/Default.aspx")
        ' Each [^}]* keeps a mode inside the same object's braces, so objects 1 to 4 must appear
        ' in that order with modes 3, 1, 2 and 0.
        Assert.Matches("RadDockableObject1"",[^}]*mode:3.*RadDockableObject2"",[^}]*mode:1.*Raddockableobject3"",[^}]*mode:2.*Raddockableobject4"",[^}]*mode:0", Settings(page))
        Assert.Contains("id=""RadDockableObject2_TitleBar""", page.Html)
        ' Object 4 has mode 0 and must render no title bar, unlike object 2.
        Assert.DoesNotContain("id=""Raddockableobject4_TitleBar""", page.Html)
    End Sub

    <Fact>
    Public Sub CommandsRunOnTheServer()
        Dim page As PageClient = Open("Dock/Examples/Commands/Default.aspx")
        ' A command is raised by posting the object as the event target and the command name as
        ' the argument.
        page.PostBack("__EVENTTARGET", "RadDockableObject2", "__EVENTARGUMENT", "Close")
        Assert.Contains("Command <strong>Close</strong> of <strong>RadDockableObject2</strong> has executed on the server.", page.Html)
        page.PostBack("__EVENTTARGET", "RadDockableObject1", "__EVENTARGUMENT", "Refresh")
        Assert.Contains("Command <strong>Refresh</strong> of <strong>RadDockableObject1</strong>", page.Html)
    End Sub

    <Fact>
    Public Sub DynamicallyCreatedObjectsKeepTheirPlacesAcrossAPostback()
        Dim page As PageClient = Open("Dock/Examples/DockableObjectDynamicCreation/Default.aspx")
        Assert.Contains("WebUserControl1.ascx", page.Html)
        Assert.Contains("Hallo, world!", page.Html)

        ' The button's name attribute is read from the rendered HTML instead of being written into
        ' the test, and it is then posted with its caption.
        Dim button As String = Regex.Match(page.Html, "name=""([^""]*)"" value=""Try Postback""").Groups(1).Value
        ' The layout swaps zones for objects 1 and 3 in the same post as the button click; the
        ' labels below show that both objects are still rendered.
        page.PostBack("RadDockingManager1", "RadDockableObject1=RadDockingZone2;RadDockableObject3=RadDockingZone1", button, "Try Postback")
        Assert.True(page.InZone("RadDockableObject1", "RadDockingZone2"))
        Assert.True(page.InZone("RadDockableObject3", "RadDockingZone1"))
        Assert.Contains(">Object 1<", page.Html)
        Assert.Contains(">Object 2<", page.Html)
    End Sub

    <Fact>
    Public Sub ZoneSettingsOfTheMarkupReachThePage()
        Dim page As PageClient = Open("Dock/Examples/DockingZoneExpandAll/Default.aspx")
        Assert.Contains("class=""RadDockZone RadDockZoneVertical RadDockZoneExpand"" id=""RadDockingZone1""", page.Html)
        Assert.Contains("class=""RadDockZone RadDockZoneVertical"" id=""RadDockingZone2""", page.Html)

        page = Open("Dock/Examples/DockingZoneFixedSize/Default.aspx")
        ' Either order of height and width in the style attribute is accepted.
        Assert.Matches("id=""Raddockingzone4"" style=""(height:60px;width:300px;|width:300px;height:60px;)""", page.Html)

        page = Open("DockingZoneTypes/Default.aspx")
        Assert.Contains("class=""RadDockZone RadDockZoneHorizontal"" id=""Raddockingzone6""", page.Html)
        ' Zone 5 is vertical in the client settings, while zone 6 renders with the horizontal
        ' class.
        Assert.Contains("{id:""Raddockingzone5"",name:""Raddockingzone5"",enabled:true,horizontal:false}", Settings(page))
    End Sub

    <Fact>
    Public Sub GripsRenderOnTheDeclaredSides()
        ' The split drops the text before the first object into element 0, so objects(i + 1) holds
        ' the markup of the i-th object up to the next one.
        Dim objects As String() = Regex.Split(Open("Grips/Default.aspx").Html, "<table class=""RadDockableObject""")
        ' Sides are listed in the order their grip cells appear in the markup, so for the third
        ' object a change of order also fails the test.
        Dim expected As String() = {"Left", "Top,Bottom", "Top,Left,Right,Bottom"}
        For i As Integer = 0 To 2
            Dim sides As New List(Of String)
            For Each grip As Match In Regex.Matches(objects(i + 1), "class=""RadDockGrip RadDockGrip(\w+)""")
                sides.Add(grip.Groups(1).Value)
            Next
            Assert.Equal(expected(i), String.Join(",", sides))
        Next
    End Sub

    <Fact>
    Public Sub DockableObjectStylesReachTheObjects()
        Dim page As PageClient = Open("DockableObjectStyles/Default.aspx")
        Assert.Matches("id=""RadDockableObject1"" style=""[^""]*border-color:Olive;", page.Html)
        Assert.Matches("id=""RadDockableObject1_TitleBar"" class=""RadDockTitleBar"" cellspacing=""1"" cellpadding=""3"" style=""background-color:Olive;color:White;""", page.Html)
        Assert.Contains("<td class=""RadDockGrip RadDockGripLeft"" style=""background-color:#C0C080;width:10px;"">", page.Html)
        Assert.Contains("<td class=""RadDockGrip RadDockGripTop"" style=""background-color:#E0A0A0;height:8px;"">", page.Html)
    End Sub

    <Fact>
    Public Sub EffectsSettingsApplyPersistResetAndTurnOff()
        Dim page As PageClient = Open("Dock/Examples/Effects/Default.aspx")
        Assert.True(page.IsChecked("chkEffects"))
        Assert.Equal("50", page.Value("txtUpdateRate"))
        Assert.Equal("0.3", page.Value("txtDuration"))

        ' The second, empty postback checks that the applied values still hold on a later request.
        page.PostBack("txtUpdateRate", "75", "txtDuration", "0.5", "btnApply", "Apply")
        page.PostBack()
        Assert.Contains("effects:true,rate:75,duration:0.5", Settings(page))

        ' An empty duration must leave the whole earlier setting in place, including the update
        ' rate: the client keeps 75, and the text box shows 75 again, not the posted 90.
        page.PostBack("txtUpdateRate", "90", "txtDuration", "", "btnApply", "Apply")
        Assert.Contains("effects:true,rate:75,duration:0.5", Settings(page))
        Assert.Equal("75", page.Value("txtUpdateRate"))

        ' Reset restores the starting values of 50 and 0.3, in both the client settings and the
        ' text box.
        page.PostBack("btnReset", "Reset")
        Assert.Contains("rate:50,duration:0.3", Settings(page))
        Assert.Equal("50", page.Value("txtUpdateRate"))

        ' A value of Nothing stands for an unchecked box, and the event target raises its auto
        ' postback.
        page.PostBack("chkEffects", Nothing, "__EVENTTARGET", "chkEffects")
        Assert.Contains("effects:false,rate:50,duration:0.3", Settings(page))
    End Sub

    <Fact>
    Public Sub HandlingControlsFindsTheControlsInTheObjects()
        Dim page As PageClient = Open("Dock/Examples/HandlingControls/Default.aspx")
        Assert.Equal("some text", page.Value("RadDockableObject1_TextBox1"))

        ' The label must hold the posted text unchanged inside a span, so the markup tags appear
        ' as sent.
        page.PostBack("RadDockableObject1$TextBox1", "<b>hi</b>", "RadDockableObject1$ButtonUpdate", "Update")
        Assert.Matches("id=""RadDockableObject1_Label1"">\s*<span><b>hi</b></span>", page.Html)

        page.PostBack("RadDockableObject2$Button1", "Button 1")
        ' Only the prefix of the message is checked, because the time it shows changes on each
        ' run.
        Assert.Matches("id=""RadDockableObject2_Label2"">\s*<span>\[Button1\] clicked at ", page.Html)
    End Sub

    ''' <summary>
    ''' page.Value returns Nothing when no such field exists, so the checks test whether each button
    ''' is present; edit mode shows Save, Reset and the context menu holder, while view mode shows
    ''' only Edit.
    ''' </summary>
    Private Shared Sub AssertEditMode(ByVal page As PageClient, ByVal edit As Boolean)
        Assert.Equal(edit, page.Value("btnSave") IsNot Nothing)
        Assert.Equal(edit, page.Value("btnReset") IsNot Nothing)
        Assert.Equal(Not edit, page.Value("btnEdit") IsNot Nothing)
        Assert.Equal(edit, page.Html.Contains("id=""contextmenuholder"""))
    End Sub

    <Fact>
    Public Sub MyPortalSavesLocksUnlocksAndResetsTheLayout()
        Dim page As PageClient = Open("Dock/Examples/MyPortal/Default.aspx")
        AssertEditMode(page, True)

        ' Saving the moved object also leaves edit mode.
        page.PostBack("RadDockingManager1", "Raddockableobject8=Raddockingzone4", "btnSave", "Save")
        AssertEditMode(page, False)

        ' A fresh GET through the same client must come back in view mode with the saved zone, so
        ' both the mode and the layout outlast the postbacks.
        page.Get(PageClient.Site("vb") & "Dock/Examples/MyPortal/Default.aspx")
        AssertEditMode(page, False)
        Assert.True(page.InZone("Raddockableobject8", "Raddockingzone4"))

        page.PostBack("btnEdit", "Edit")
        AssertEditMode(page, True)

        ' Reset keeps edit mode and puts object 8 back in zone 5.
        page.PostBack("btnReset", "Reset")
        AssertEditMode(page, True)
        Assert.True(page.InZone("Raddockableobject8", "Raddockingzone5"))
    End Sub

    <Fact>
    Public Sub DockEnabledBoxesChangeTheirSettings()
        Dim page As PageClient = Open("DockEnabled/Default.aspx")
        ' Unchecking the manager box disables the manager, and object 4 then loses its title bar.
        page.PostBack("chkBoxEnableManager", Nothing, "__EVENTTARGET", "chkBoxEnableManager")
        Assert.False(page.IsChecked("chkBoxEnableManager"))
        Assert.Contains("{field:""RadDockingManager1"",enabled:false", Settings(page))
        Assert.DoesNotContain("RadDockableObject4_TitleBar", page.Html)

        page.PostBack("chkBoxShowTitleObject4", "on", "__EVENTTARGET", "chkBoxShowTitleObject4")
        Assert.True(page.IsChecked("chkBoxShowTitleObject4"))
        Assert.Contains("RadDockableObject4_TitleBar", page.Html)

        ' The manager is switched back on first, so the missing title bar of object 3 below comes
        ' from disabling zone 2 alone.
        page.PostBack("chkBoxEnableManager", "on", "__EVENTTARGET", "chkBoxEnableManager")
        page.PostBack("chkBoxEnableZone2", Nothing, "__EVENTTARGET", "chkBoxEnableZone2")
        Assert.Contains("{id:""RadDockingZone2"",name:""RadDockingZone2"",enabled:false", Settings(page))
        Assert.DoesNotContain("RadDockableObject3_TitleBar", page.Html)

        page.PostBack("chkBoxEnableObject1", Nothing, "__EVENTTARGET", "chkBoxEnableObject1")
        Assert.False(page.IsChecked("chkBoxEnableObject1"))
        ' A disabled object is sent with mode 0 and goes back to mode 3 when it is enabled again.
        Assert.Contains("id:""RadDockableObject1"",text:""Object 1"",mode:0", Settings(page))
        page.PostBack("chkBoxEnableObject1", "on", "__EVENTTARGET", "chkBoxEnableObject1")
        Assert.Contains("id:""RadDockableObject1"",text:""Object 1"",mode:3", Settings(page))

        page.PostBack("RadDockableObject2$TextBox2", "<i>x</i>", "RadDockableObject2$Update2", "Update")
        Assert.Matches("id=""RadDockableObject2_Label2"">\s*<span><i>x</i></span>", page.Html)
    End Sub

    <Fact>
    Public Sub SaveLoadStateSharesTheSavedLayoutWithEveryVisitor()
        ' This client saves a layout; a different client must then see it, so the saved state is
        ' held by the server and shared by every client that opens the page.
        Open("SaveLoadState/Default.aspx").PostBack("RadDockingManager1", "RadDockableObject2=RadDockingZone1", "btnSaveState", "Save state")

        Dim other As PageClient = Open("SaveLoadState/Default.aspx")
        Assert.True(other.InZone("RadDockableObject2", "RadDockingZone1"))

        ' A Reset from the second client must bring object 2 back to zone 2 for a third, new
        ' client, which also leaves the page in its starting layout for any later test.
        other.PostBack("btnReset", "Reset")
        Assert.True(Open("SaveLoadState/Default.aspx").InZone("RadDockableObject2", "RadDockingZone2"))
    End Sub

    <Fact>
    Public Sub ShowContentWhileDraggingBoxesDriveTheManager()
        Dim page As PageClient = Open("ShowContentWhileDragging/Default.aspx")
        Assert.True(page.IsChecked("ChkShowContentWhileDragging"))
        Assert.True(page.IsChecked("ChkShowToolTipWhileDragging"))

        ' The second, empty postback shows the changed tooltip setting stays in place after a
        ' later request.
        page.PostBack("ChkShowToolTipWhileDragging", Nothing, "__EVENTTARGET", "ChkShowToolTipWhileDragging")
        page.PostBack()
        Assert.Contains("content:true,tooltip:false", Settings(page))
        Assert.False(page.IsChecked("ChkShowToolTipWhileDragging"))
    End Sub

    <Fact>
    Public Sub SkinsListsEverySkinAndLinksTheChosenOne()
        Dim page As PageClient = Open("Skins/Default.aspx")
        Assert.Matches("value=""Default"" checked=""checked""[^>]*><label[^>]*><img src='thumbnails/Default.gif'", page.Html)
        Assert.Contains("<img src='thumbnails/Classic.gif'", page.Html)

        ' The event target is the generated id of the list's second item, and the posted value
        ' picks the Classic skin.
        page.PostBack("RadioButtonList1", "Classic", "__EVENTTARGET", "RadioButtonList1_1")
        ' Choosing Classic must link that skin's stylesheet and render its radio item as checked.
        Assert.Contains("/RadControls/Dock/Skins/Classic/Styles.css", page.Html)
        Assert.Matches("value=""Classic"" checked=""checked""", page.Html)
    End Sub

End Class
