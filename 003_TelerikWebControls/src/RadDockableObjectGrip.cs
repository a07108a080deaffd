/*
 * A table cell whose control style is a RadDockableObjectGripStyle stored in its own ViewState.
 */
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;

namespace Telerik.WebControls
{
	internal class RadDockableObjectGrip : TableCell
	{
		protected override Style CreateControlStyle()
		{
			return new RadDockableObjectGripStyle(ViewState);
		}
	}
}
