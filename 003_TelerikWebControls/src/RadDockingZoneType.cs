namespace Telerik.WebControls
{
	/// <summary>
	/// How a zone arranges the objects docked in it: stacked or in a row.
	/// </summary>
	public enum RadDockingZoneType
	{
		Vertical,
		Horizontal
	}
}
