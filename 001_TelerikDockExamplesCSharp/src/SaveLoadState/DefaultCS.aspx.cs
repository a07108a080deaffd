/*
 * Saves and restores the docking layout in Application state, which every session of the
 * application shares, not per user. The layout is loaded only on a first request. Save stores the
 * serialized string. Reset only removes it.
 */
using System;
using System.Web;
using System.Web.UI.WebControls;
using System.Web.UI.HtmlControls;

using Telerik.WebControls;

namespace Telerik.DockExamplesCSharp.SaveLoadState
{
	public class DefaultCS : Telerik.QuickStart.XhtmlPage
	{
		protected Telerik.WebControls.RadDockingManager RadDockingManager1;
		protected System.Web.UI.WebControls.Button btnSaveState;
		protected Telerik.WebControls.RadDockableObject RadDockableObject1;
		protected Telerik.WebControls.RadDockableObject RadDockableObject2;
		protected Telerik.WebControls.RadDockingZone RadDockingZone1;
		protected Telerik.WebControls.RadDockingZone RadDockingZone2;
		protected System.Web.UI.WebControls.Button btnReset;

		private void Page_Load(object sender, System.EventArgs e)
		{
			if (!IsPostBack)
			{
				// load state from application state
				object state = Application["RadDockState"];
				// A null or non-string entry is skipped, leaving the layout defined in the markup.
				if (state is string)
					this.RadDockingManager1.LoadState((string)state);
			}
		}

		protected override void OnInit(EventArgs e)
		{
			InitializeComponent();
			base.OnInit(e);
		}

		private void InitializeComponent()
		{
			this.btnSaveState.Click += new System.EventHandler(this.btnSaveState_Click);
			this.btnReset.Click += new System.EventHandler(this.btnReset_Click);
			this.Load += new System.EventHandler(this.Page_Load);
		}

		private void btnSaveState_Click(object sender, System.EventArgs e)
		{
			// save state in application state
			Application["RadDockState"] = this.RadDockingManager1.SaveState();
		}

		private void btnReset_Click(object sender, System.EventArgs e)
		{
			// remove state from application state
			Application["RadDockState"] = null;
		}
	}
}
