using System.Web.UI;

namespace Telerik.QuickStart
{
	/// <summary>
	/// Base class of every example page; it adds nothing to <see cref="Page"/>.
	/// </summary>
	public class XhtmlPage : Page
	{
	}
}
