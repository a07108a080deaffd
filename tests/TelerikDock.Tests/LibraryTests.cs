/*
 * Exercises the library types directly, with no running host. Covers view state of the command
 * list and title bar style through IStateManager, layout strings of RadDockingManager on pages
 * from BuildPage, and raising a command from a postback. The state tests call TrackViewState
 * before the changes that should be saved, because changes made earlier count as initial state and
 * are not saved.
 */
using System;
using System.Collections;
using System.Web.UI;
using Telerik.WebControls;
using Xunit;

namespace Telerik.DockExamples.Tests
{
	/// <summary>
	/// The rules of the library that the pages rest on.
	/// </summary>
	public class LibraryTests
	{
		private static RadDockableObjectCommand Command(string name)
		{
			RadDockableObjectCommand command = new RadDockableObjectCommand();

			command.Name = name;

			return command;
		}

		/// <summary>
		/// Appends a semicolon after each name, so two commands give "Close;Help;" and an empty
		/// list gives an empty string.
		/// </summary>
		private static string Names(RadDockableObjectCommandList commands)
		{
			string names = "";

			foreach (RadDockableObjectCommand command in commands)
			{
				names += command.Name + ";";
			}

			return names;
		}

		[Fact]
		public void CommandListSavesOnlyChangesAndRecreatesAddedItemsOnLoad()
		{
			RadDockableObjectCommandList commands = new RadDockableObject().Commands;

			// Close is added before tracking starts and Help after it, so only Help counts as a
			// change.
			commands.Add(Command("Close"));
			((IStateManager) commands).TrackViewState();
			commands.Add(Command("Help"));

			object state = ((IStateManager) commands).SaveViewState();
			Pair changes = Assert.IsType<Pair>(state);
			// The saved state is a Pair whose first list holds the index of each changed item,
			// here only 1 for Help.
			Assert.Equal(new ArrayList { 1 }, (ArrayList) changes.First);

			RadDockableObjectCommandList loaded = new RadDockableObject().Commands;
			// Loading onto a list that already holds Close at index 0 recreates Help at index 1.
			loaded.Add(Command("Close"));
			((IStateManager) loaded).LoadViewState(state);

			Assert.Equal("Close;Help;", Names(loaded));
			// An untouched list saves null.
			Assert.Null(((IStateManager) new RadDockableObject().Commands).SaveViewState());
		}

		[Fact]
		public void CommandListSavesEveryItemAfterAnInsertOrRemovalWhileTracking()
		{
			foreach (bool insert in new bool[] { true, false })
			{
				RadDockableObjectCommandList commands = new RadDockableObject().Commands;

				commands.Add(Command("Close"));
				commands.Add(Command("Help"));
				((IStateManager) commands).TrackViewState();

				if (insert)
				{
					commands.Insert(0, Command("Refresh"));
				}
				else
				{
					commands.RemoveAt(0);
				}

				// An insert or removal while tracking makes the saved state a plain ArrayList of
				// every item. That state loads onto an empty list and rebuilds the full list.
				object state = ((IStateManager) commands).SaveViewState();
				Assert.IsType<ArrayList>(state);

				RadDockableObjectCommandList loaded = new RadDockableObject().Commands;
				((IStateManager) loaded).LoadViewState(state);
				Assert.Equal(insert ? "Refresh;Close;Help;" : "Help;", Names(loaded));
			}
		}

		[Fact]
		public void TitleBarStyleKeepsItsDefaultsOutOfViewState()
		{
			RadDockableObjectTitleBarStyle style = new RadDockableObjectTitleBarStyle();

			((IStateManager) style).TrackViewState();
			// Setting 1 and 0 after tracking leaves the style unmodified and saves null, so these
			// are its defaults. A spacing of 4 differs from the default and is saved.
			style.CellSpacing = 1;
			style.CellPadding = 0;

			Assert.Equal(1, style.CellSpacing);
			Assert.Equal(0, style.CellPadding);
			Assert.False(style.IsModified);
			Assert.Null(((IStateManager) style).SaveViewState());

			style.CellSpacing = 4;
			Assert.True(style.IsModified);
			Assert.NotNull(((IStateManager) style).SaveViewState());
		}

		/// <summary>
		/// A page with two zones: objects A and B declared in Zone1, C outside every zone.
		/// </summary>
		private static RadDockingManager BuildPage()
		{
			Page page = new Page();
			RadDockingManager manager = new RadDockingManager();
			RadDockingZone zone1 = new RadDockingZone();
			RadDockingZone zone2 = new RadDockingZone();

			manager.ID = "Manager";
			zone1.ID = "Zone1";
			zone2.ID = "Zone2";
			page.Controls.Add(manager);
			page.Controls.Add(zone1);
			page.Controls.Add(zone2);

			foreach (string id in new string[] { "A", "B", "C" })
			{
				RadDockableObject dockableObject = new RadDockableObject();

				dockableObject.ID = id;
				((id == "C") ? (Control) page : zone1).Controls.Add(dockableObject);
			}

			return manager;
		}

		[Fact]
		public void LayoutStartsFromTheMarkupAndRoundTripsDockedAndFloatingObjects()
		{
			RadDockingManager manager = BuildPage();

			Assert.Equal("A=Zone1;B=Zone1", manager.SaveState());

			// Unknown objects and zones, and malformed entries, are passed over.
			manager.LoadState("B=Zone2;C=@15,-20;X=Zone1;A=Nowhere;A=@1");
			string state = manager.SaveState();
			// B moves to Zone2 and C floats at the offset after @. A=@1 has no second coordinate,
			// so A stays in Zone1 and is written last.
			Assert.Equal("B=Zone2;C=@15,-20;A=Zone1", state);

			RadDockingManager other = BuildPage();
			// Loading the saved string on a fresh page reproduces it exactly.
			other.LoadState(state);
			Assert.Equal(state, other.SaveState());
		}

		[Fact]
		public void CommandPostBackRaisesCommandWithThatCommand()
		{
			RadDockableObject dockableObject = new RadDockableObject();
			RadDockableObjectCommand close = Command("Close");
			ArrayList raised = new ArrayList();

			dockableObject.Commands.Add(Command("Help"));
			dockableObject.Commands.Add(close);
			dockableObject.Command += delegate(object sender, EventArgs e)
			{
				Assert.Same(dockableObject, sender);
				raised.Add(((RadDockableObjectCommandEventArgs) e).Command);
			};

			((IPostBackEventHandler) dockableObject).RaisePostBackEvent("Close");
			((IPostBackEventHandler) dockableObject).RaisePostBackEvent("Unknown");

			// Only the Close post raises the event, and it carries the very command instance that
			// was added. The unknown name raises nothing.
			Assert.Equal(new ArrayList { close }, raised);
		}
	}
}
