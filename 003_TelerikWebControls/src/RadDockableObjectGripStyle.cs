using System.Web.UI;
using System.Web.UI.WebControls;

namespace Telerik.WebControls
{
	/// <summary>
	/// Style of a grip cell, kept in the state bag it is given.
	/// </summary>
	public class RadDockableObjectGripStyle : TableItemStyle
	{
		public RadDockableObjectGripStyle(StateBag bag) : base(bag)
		{
		}
	}
}
