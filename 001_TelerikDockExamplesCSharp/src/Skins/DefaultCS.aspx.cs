/*
 * Lists each subfolder of the manager's skins folder as a radio option and applies the chosen one
 * as the skin. Page_Load binds the list once. SelectedIndexChanged sets the skin on postback.
 * PreRender rewrites every item's text on every request, after binding and the change handler and
 * before rendering.
 */
using System;
using System.Collections;
using System.IO;
using System.Web;
using System.Web.UI.WebControls;
using System.Web.UI.HtmlControls;

using Telerik.WebControls;

namespace Telerik.DockExamplesCSharp.Skins
{
	public class DefaultCS : Telerik.QuickStart.XhtmlPage
	{
		protected Telerik.WebControls.RadDockingManager RadDockingManager1;
		protected Telerik.WebControls.RadDockableObject RadDockableObject1;
		protected Telerik.WebControls.RadDockableObject RadDockableObject2;
		protected Telerik.WebControls.RadDockingZone RadDockingZone1;
		protected Telerik.WebControls.RadDockingZone RadDockingZone2;
		protected System.Web.UI.WebControls.RadioButtonList RadioButtonList1;

		private void Page_Load(object sender, System.EventArgs e)
		{
			if (!this.Page.IsPostBack)
			{
				// SkinsPath is a virtual path. MapPath turns it into a folder on disk, and each of
				// its subdirectories becomes one list item.
				string serverPath = Server.MapPath(RadDockingManager1.SkinsPath);
				DirectoryInfo di = new DirectoryInfo(serverPath);
				ArrayList dirs = new ArrayList();

				foreach (DirectoryInfo subDir in di.GetDirectories())
					dirs.Add(subDir);

				// No text or value field is set, so each item takes the string form of its
				// DirectoryInfo.
				RadioButtonList1.DataSource = dirs;
				RadioButtonList1.DataBind();

				// find the current skin
				ListItem currentSkin = RadioButtonList1.Items.FindByValue(RadDockingManager1.Skin);
				// Depends on the current Skin matching one item's value.
				currentSkin.Selected = true;
			}
		}

		protected override void OnInit(EventArgs e)
		{
			InitializeComponent();
			base.OnInit(e);
		}

		private void InitializeComponent()
		{
			this.RadioButtonList1.SelectedIndexChanged += new System.EventHandler(this.RadioButtonList1_SelectedIndexChanged);
			this.Load += new System.EventHandler(this.Page_Load);
			this.PreRender += new System.EventHandler(this.DefaultCS_PreRender);
		}

		#region RadioButtonList event handlers
		protected void RadioButtonList1_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			// The selected item's value becomes the skin name.
			this.RadDockingManager1.Skin = RadioButtonList1.Items[RadioButtonList1.SelectedIndex].Value;
		}
		#endregion

		private void DefaultCS_PreRender(object sender, System.EventArgs e)
		{
			// Render the skin's thumbnail from the thumbnails folder, 
			// followed by the skin name
			foreach (ListItem skinItem in RadioButtonList1.Items)
			{
				// The value fills both placeholders. For a skin X, the image is thumbnails/X.gif
				// followed by the text X. Clicking the image forwards the click to its parent
				// element when the parent has a click method.
				string imgTag = String.Format("<img src='thumbnails/{0}.gif' alt='' onclick='if(this.parentNode.click)this.parentNode.click();'/> {0}", skinItem.Value);

				skinItem.Text = imgTag;
			}
		}
	}
}
