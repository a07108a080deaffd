using System;
using System.Web.UI;

namespace Telerik.QuickStart
{
	/// <summary>
	/// Base class of every example page: its responses name the charset they are encoded in,
	/// so that the browser posts typed text back in that encoding, as the server reads it.
	/// </summary>
	public class XhtmlPage : Page
	{
		protected override void OnPreInit(EventArgs e)
		{
			Response.Charset = Response.ContentEncoding.WebName;
			base.OnPreInit(e);
		}
	}
}
