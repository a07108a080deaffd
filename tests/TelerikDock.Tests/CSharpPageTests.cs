/*
 * Drives each C# example page through PageClient as a browser would. Open loads a page under the
 * "cs" site. Each test then posts form fields with PostBack and checks the returned HTML, form
 * values, content type or the zone an object sits in. Settings extracts the argument of the
 * RadDock.init call so that client settings can be checked as text. The steps within a test run in
 * order on one client, and later assertions check the state that earlier posts left behind.
 */
using System;
using System.Text.RegularExpressions;
using Xunit;

namespace Telerik.DockExamples.Tests
{
	/// <summary>
	/// Each page of the C# site, through the running host, as a browser would use it.
	/// </summary>
	public class CSharpPageTests
	{
		/// <summary>
		/// Returns a client that has already loaded the page, so a test can assert on it at once.
		/// The path is appended unchanged to the "cs" site root, which is why some paths carry a
		/// Dock/Examples prefix and others do not.
		/// </summary>
		private static PageClient Open(string path)
		{
			PageClient client = new PageClient();

			client.Get(PageClient.Site("cs") + path);

			return client;
		}

		private static string Settings(PageClient client)
		{
			// Takes the first capture of RadDock.init(...). The greedy .* runs to the last ");" on
			// that line, because . does not cross newlines. If no call is found, Groups[1].Value
			// is empty, so the Contains checks fail rather than throw.
			return Regex.Match(client.Html, @"RadDock\.init\((.*)\);").Groups[1].Value;
		}

		[Fact]
		public void DockingZoneObjectPosKeepsAPostedLayout()
		{
			PageClient page = Open("Dock/Examples/DockingZoneObjectPos/Default.aspx");
			Assert.True(page.InZone("RadDockableObject1", "RadDockingZone1"));

			// Posts the manager's layout field, which moves object 1 to zone 2, together with the
			// button press. Object 3 is expected in zone 2 as well afterwards.
			page.PostBack("RadDockingManager1", "RadDockableObject1=RadDockingZone2", "Button1", "Postback");
			Assert.True(page.InZone("RadDockableObject1", "RadDockingZone2"));
			Assert.True(page.InZone("RadDockableObject3", "RadDockingZone2"));

			// This second postback leaves out the layout field. The page must keep the layout
			// posted before rather than fall back to the markup.
			page.PostBack("Button1", "Postback");
			Assert.True(page.InZone("RadDockableObject1", "RadDockingZone2"));
			Assert.False(page.InZone("RadDockableObject1", "RadDockingZone1"));
		}

		[Fact]
		public void AllowedDockingZonesReachTheClient()
		{
			PageClient page = Open("AllowedDockingZones/Default.aspx");

			// The ids keep their mixed casing as written (Raddockableobject4). Object 4's allowed
			// zones come in the order 4, 1, so the list is not sorted.
			Assert.Contains("id:\"Raddockableobject4\",text:\"Zones 4 and 1\",mode:3,allowed:[\"RadDockingZone4\",\"RadDockingZone1\"]", Settings(page));
			Assert.Contains("id:\"RadDockableObject1\",text:\"Zones 1 and 2\",mode:3,allowed:[\"RadDockingZone1\",\"RadDockingZone2\"]", Settings(page));
			// The first layout places each object in its own zone, as id=zone pairs joined by
			// semicolons with no trailing separator.
			Assert.Equal("RadDockableObject1=RadDockingZone1;RadDockableObject2=RadDockingZone2;Raddockableobject3=RadDockingZone3;Raddockableobject4=RadDockingZone4", page.Layout);
		}

		[Fact]
		public void BehaviorsRenderEachModeAndNoTitleBarWhenDisabled()
		{
			PageClient page = Open("Behaviors/Default.aspx");

			// One pattern checks both the mode of each object and the order of the objects. The
			// [^}]* keeps each mode match inside that object's own braces.
			Assert.Matches("RadDockableObject1\",[^}]*mode:3.*RadDockableObject2\",[^}]*mode:1.*Raddockableobject3\",[^}]*mode:2.*Raddockableobject4\",[^}]*mode:0", Settings(page));
			Assert.Contains("id=\"Raddockableobject3_TitleBar\"", page.Html);
			// Object 4, the one with mode 0, renders no title bar element, while object 3 with
			// mode 2 still does.
			Assert.DoesNotContain("id=\"Raddockableobject4_TitleBar\"", page.Html);
		}

		[Fact]
		public void CommandsRunOnTheServer()
		{
			PageClient page = Open("Dock/Examples/Commands/Default.aspx");

			// The close link may encode its quotes as &#39; or plain apostrophes. The
			// backreference \1 forces all four quotes into the same form.
			Assert.Matches("__doPostBack\\((&#39;|')RadDockableObject2\\1,\\1Close\\1\\)", page.Html);
			// Imitates that link by posting the standard __EVENTTARGET and __EVENTARGUMENT fields
			// directly.
			page.PostBack("__EVENTTARGET", "RadDockableObject2", "__EVENTARGUMENT", "Close");
			Assert.Contains("Command <strong>Close</strong> of <strong>RadDockableObject2</strong> has executed on the server.", page.Html);

			page.PostBack("__EVENTTARGET", "RadDockableObject1", "__EVENTARGUMENT", "Refresh");
			Assert.Contains("Command <strong>Refresh</strong> of <strong>RadDockableObject1</strong>", page.Html);
		}

		[Fact]
		public void DynamicallyCreatedObjectsKeepTheirPlacesAcrossAPostback()
		{
			PageClient page = Open("Dock/Examples/DockableObjectDynamicCreation/Default.aspx");

			Assert.Contains("WebUserControl1.ascx", page.Html);
			Assert.Contains(">Object 1<", page.Html);
			Assert.Contains(">Object 2<", page.Html);
			Assert.Contains("Hallo, world!", page.Html);

			// Reads the button's name from the rendered page, so the post uses whatever name the
			// page gave the dynamically created control.
			string button = Regex.Match(page.Html, "name=\"([^\"]*)\" value=\"Try Postback\"").Groups[1].Value;
			// One layout string swaps objects 1 and 3 between the zones. The checks below confirm
			// that the created objects and their user control survive the postback.
			page.PostBack("RadDockingManager1", "RadDockableObject1=RadDockingZone2;RadDockableObject3=RadDockingZone1", button, "Try Postback");

			Assert.True(page.InZone("RadDockableObject1", "RadDockingZone2"));
			Assert.True(page.InZone("RadDockableObject3", "RadDockingZone1"));
			Assert.Contains("Hallo, world!", page.Html);
			Assert.Contains("WebUserControl1.ascx", page.Html);
		}

		[Fact]
		public void ZoneSettingsOfTheMarkupReachThePage()
		{
			PageClient page = Open("Dock/Examples/DockingZoneExpandAll/Default.aspx");
			Assert.Matches("class=\"RadDockZone RadDockZoneVertical RadDockZoneExpand\" id=\"RadDockingZone1\"", page.Html);
			Assert.Matches("class=\"RadDockZone RadDockZoneVertical\" id=\"RadDockingZone2\"", page.Html);

			page = Open("Dock/Examples/DockingZoneFixedSize/Default.aspx");
			// Either order of the two style properties is accepted, because only their values are
			// pinned.
			Assert.Matches("id=\"RadDockingZone3\" style=\"(height:250px;width:100px;|width:100px;height:250px;)\"", page.Html);

			page = Open("DockingZoneTypes/Default.aspx");
			Assert.Matches("class=\"RadDockZone RadDockZoneHorizontal\" id=\"RadDockingZone1\"", page.Html);
			Assert.Matches("class=\"RadDockZone RadDockZoneVertical\" id=\"RadDockingZone2\"", page.Html);
			Assert.Contains("{id:\"RadDockingZone1\",name:\"RadDockingZone1\",enabled:true,horizontal:true}", Settings(page));
		}

		[Fact]
		public void GripsRenderOnTheDeclaredSides()
		{
			PageClient page = Open("Grips/Default.aspx");
			// Splitting on each object's opening table tag leaves the HTML before the first object
			// in objects[0]. That makes objects[1] to objects[3] the first three objects in page
			// order.
			string[] objects = Regex.Split(page.Html, "<table class=\"RadDockableObject\"");

			Assert.Equal("Left", string.Join(",", Grips(objects[1])));
			Assert.Equal("Top,Bottom", string.Join(",", Grips(objects[2])));
			Assert.Equal("Top,Left,Right,Bottom", string.Join(",", Grips(objects[3])));
		}

		private static string[] Grips(string html)
		{
			// Collects the side suffix of each grip class in document order, for example
			// Top,Left,Right,Bottom for the third object. It returns an empty array when an object
			// has no grips.
			MatchCollection grips = Regex.Matches(html, "class=\"RadDockGrip RadDockGrip(\\w+)\"");
			string[] sides = new string[grips.Count];

			for (int i = 0; i < sides.Length; i++)
			{
				sides[i] = grips[i].Groups[1].Value;
			}

			return sides;
		}

		[Fact]
		public void EffectsSettingsApplyPersistResetAndTurnOff()
		{
			PageClient page = Open("Dock/Examples/Effects/Default.aspx");
			Assert.True(page.IsChecked("chkEffects"));
			Assert.Equal("50", page.Value("txtUpdateRate"));
			Assert.Equal("0.3", page.Value("txtDuration"));

			// Applies a new rate and duration. The bare PostBack after it shows the applied values
			// persist without being posted again.
			page.PostBack("txtUpdateRate", "75", "txtDuration", "0.5", "btnApply", "Apply");
			Assert.Contains("effects:true,rate:75,duration:0.5", Settings(page));
			page.PostBack();
			Assert.Contains("effects:true,rate:75,duration:0.5", Settings(page));

			// An empty duration rejects the whole Apply. The settings stay at 75 and 0.5, and the
			// rate box shows 75 again instead of the posted 90.
			page.PostBack("txtUpdateRate", "90", "txtDuration", "", "btnApply", "Apply");
			Assert.Contains("effects:true,rate:75,duration:0.5", Settings(page));
			Assert.Equal("75", page.Value("txtUpdateRate"));

			// Reset restores 50 and 0.3 both in the client settings and in the two boxes.
			page.PostBack("btnReset", "Reset");
			Assert.Contains("rate:50,duration:0.3", Settings(page));
			Assert.Equal("50", page.Value("txtUpdateRate"));
			Assert.Equal("0.3", page.Value("txtDuration"));

			// Posting null for a box, against "on" elsewhere, sends it unchecked. Naming it in
			// __EVENTTARGET makes the page handle the change as that box's own postback.
			page.PostBack("chkEffects", null, "__EVENTTARGET", "chkEffects");
			Assert.Contains("effects:false,rate:50,duration:0.3", Settings(page));
		}

		[Fact]
		public void HandlingControlsFindsTheControlsInTheObjects()
		{
			PageClient page = Open("Dock/Examples/HandlingControls/Default.aspx");
			Assert.Equal("some text", page.Value("RadDockableObject1_TextBox1"));
			Assert.Equal("text/html; charset=utf-8", page.ContentType);

			// Form fields are posted under $-separated names, while rendered ids use _. The posted
			// markup must come back HTML-encoded inside the label.
			page.PostBack("RadDockableObject1$TextBox1", "<b>hi</b>", "RadDockableObject1$ButtonUpdate", "Update");
			Assert.Matches("id=\"RadDockableObject1_Label1\">\\s*<span>&lt;b&gt;hi&lt;/b&gt;</span>", page.Html);

			page.PostBack("RadDockableObject2$Button2", "Button 2");
			Assert.Matches("id=\"RadDockableObject2_Label2\">\\s*<span>\\[Button2\\] clicked at ", page.Html);
		}

		/// <summary>
		/// Reads edit mode from which buttons render, treating a null Value as an absent button,
		/// and from whether the context menu holder is present. Save and Reset appear only in edit
		/// mode, Edit only outside it.
		/// </summary>
		private static void AssertEditMode(PageClient page, bool edit)
		{
			Assert.Equal(edit, page.Value("btnSave") != null);
			Assert.Equal(edit, page.Value("btnReset") != null);
			Assert.Equal(!edit, page.Value("btnEdit") != null);
			Assert.Equal(edit, page.Html.Contains("id=\"contextmenuholder\""));
		}

		[Fact]
		public void MyPortalSavesLocksUnlocksAndResetsTheLayout()
		{
			PageClient page = Open("Dock/Examples/MyPortal/DefaultCS.aspx");
			AssertEditMode(page, true);

			// Saving leaves edit mode and disables the manager in the client settings.
			page.PostBack("RadDockingManager1", "RadDockableObject1=Raddockingzone2", "btnSave", "Save");
			AssertEditMode(page, false);
			Assert.Contains("enabled:false", Settings(page));

			// A plain GET on the same client still shows view mode and the saved zone, so the
			// saved layout outlives the postback that stored it.
			page.Get(PageClient.Site("cs") + "Dock/Examples/MyPortal/DefaultCS.aspx");
			AssertEditMode(page, false);
			Assert.True(page.InZone("RadDockableObject1", "Raddockingzone2"));

			page.PostBack("btnEdit", "Edit");
			AssertEditMode(page, true);

			// Reset stays in edit mode but returns object 1 to zone 1.
			page.PostBack("btnReset", "Reset");
			AssertEditMode(page, true);
			Assert.True(page.InZone("RadDockableObject1", "RadDockingZone1"));
		}

		[Fact]
		public void DockEnabledBoxesChangeTheirSettings()
		{
			PageClient page = Open("DockEnabled/Default.aspx");
			Assert.True(page.IsChecked("chkBoxEnableManager"));
			Assert.False(page.IsChecked("chkBoxShowTitleObject1"));

			// Disabling the manager unchecks its box and removes object 1's title bar.
			page.PostBack("chkBoxEnableManager", null, "__EVENTTARGET", "chkBoxEnableManager");
			Assert.False(page.IsChecked("chkBoxEnableManager"));
			Assert.Contains("{field:\"RadDockingManager1\",enabled:false", Settings(page));
			Assert.DoesNotContain("RadDockableObject1_TitleBar", page.Html);

			page.PostBack("chkBoxShowTitleObject1", "on", "__EVENTTARGET", "chkBoxShowTitleObject1");
			Assert.True(page.IsChecked("chkBoxShowTitleObject1"));
			Assert.Contains("RadDockableObject1_TitleBar", page.Html);
			Assert.DoesNotContain("RadDockableObject2_TitleBar", page.Html);

			// Re-enables the manager first, so the zone change below is checked with the manager
			// on.
			page.PostBack("chkBoxEnableManager", "on", "__EVENTTARGET", "chkBoxEnableManager");
			page.PostBack("chkBoxEnableZone1", null, "__EVENTTARGET", "chkBoxEnableZone1");
			// With zone 1 disabled, object 3 shows its title bar and object 2 still does not.
			Assert.Contains("{id:\"RadDockingZone1\",name:\"RadDockingZone1\",enabled:false", Settings(page));
			Assert.Contains("RadDockableObject3_TitleBar", page.Html);
			Assert.DoesNotContain("RadDockableObject2_TitleBar", page.Html);

			// Turning object 3 off and on again switches its mode between 0 and 3.
			page.PostBack("chkBoxEnableObject3", null, "__EVENTTARGET", "chkBoxEnableObject3");
			Assert.False(page.IsChecked("chkBoxEnableObject3"));
			Assert.Contains("id:\"RadDockableObject3\",text:\"Object 3\",mode:0", Settings(page));
			page.PostBack("chkBoxEnableObject3", "on", "__EVENTTARGET", "chkBoxEnableObject3");
			Assert.Contains("id:\"RadDockableObject3\",text:\"Object 3\",mode:3", Settings(page));

			page.PostBack("RadDockableObject1$TextBox1", "<i>x</i>", "RadDockableObject1$Update1", "Update");
			Assert.Matches("id=\"RadDockableObject1_Label1\">\\s*<span>&lt;i&gt;x&lt;/i&gt;</span>", page.Html);
		}

		[Fact]
		public void SaveLoadStateSharesTheSavedLayoutWithEveryVisitor()
		{
			// A layout saved by one client must be seen by a second client opened separately
			// afterwards.
			PageClient first = Open("SaveLoadState/DefaultCS.aspx");
			first.PostBack("RadDockingManager1", "RadDockableObject1=RadDockingZone2", "btnSaveState", "Save state");

			PageClient other = Open("SaveLoadState/DefaultCS.aspx");
			Assert.True(other.InZone("RadDockableObject1", "RadDockingZone2"));

			// Reset from the second client is then seen by a third fresh client, which finds
			// object 1 back in zone 1. This also undoes the shared change for later runs.
			other.PostBack("btnReset", "Reset");
			Assert.True(Open("SaveLoadState/DefaultCS.aspx").InZone("RadDockableObject1", "RadDockingZone1"));
		}

		[Fact]
		public void ShowContentWhileDraggingBoxesDriveTheManager()
		{
			PageClient page = Open("ShowContentWhileDragging/DefaultCS.aspx");
			Assert.True(page.IsChecked("ChkShowContentWhileDragging"));
			Assert.True(page.IsChecked("ChkShowToolTipWhileDragging"));
			Assert.Contains("content:true,tooltip:true", Settings(page));

			// Unchecking content sets content to false and leaves tooltip true. The bare postback
			// then shows that both the setting and the unchecked box persist.
			page.PostBack("ChkShowContentWhileDragging", null, "__EVENTTARGET", "ChkShowContentWhileDragging");
			Assert.Contains("content:false,tooltip:true", Settings(page));
			page.PostBack();
			Assert.Contains("content:false,tooltip:true", Settings(page));
			Assert.False(page.IsChecked("ChkShowContentWhileDragging"));
		}

		[Fact]
		public void SkinsListsEverySkinAndLinksTheChosenOne()
		{
			PageClient page = Open("Skins/DefaultCS.aspx");
			// The default skin's radio item is checked and followed by its thumbnail. The pattern
			// allows any attributes in between.
			Assert.Matches("value=\"Default\" checked=\"checked\"[^>]*><label[^>]*><img src='thumbnails/Default.gif'", page.Html);
			Assert.Contains("<img src='thumbnails/Classic.gif'", page.Html);
			Assert.Contains("/RadControls/Dock/Skins/Default/Styles.css", page.Html);

			// The event target is the second item's rendered id (RadioButtonList1_1), while the
			// posted value goes under the list's name.
			page.PostBack("RadioButtonList1", "Classic", "__EVENTTARGET", "RadioButtonList1_1");
			Assert.Contains("/RadControls/Dock/Skins/Classic/Styles.css", page.Html);
			Assert.Matches("value=\"Classic\" checked=\"checked\"", page.Html);
		}
	}
}
