using System;

namespace Telerik.WebControls
{
	/// <summary>
	/// Where a dockable object may be dropped; with neither flag it does not move.
	/// </summary>
	[Flags]
	public enum RadDockingModeFlags
	{
		Disabled = 0,
		Floating = 1,
		Docked = 2,
		Default = Floating | Docked
	}
}
