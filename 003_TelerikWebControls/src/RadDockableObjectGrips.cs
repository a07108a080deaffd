using System;

namespace Telerik.WebControls
{
	/// <summary>
	/// The sides of a dockable object that get a grip cell to drag it by.
	/// </summary>
	[Flags]
	public enum RadDockableObjectGrips
	{
		None = 0,
		Left = 1,
		Top = 2,
		Right = 4,
		Bottom = 8
	}
}
