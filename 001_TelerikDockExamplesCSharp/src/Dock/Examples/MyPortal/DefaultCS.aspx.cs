/*
 * Lets the user rearrange the portal's docking layout, keeping the saved layout in the user's
 * session. On the first request, Page_Load restores any saved layout and then turns dragging off.
 * Edit turns dragging on. Save stores the layout and turns dragging off again. Reset clears the
 * saved layout. UpdateButtons runs on every request, so the visible buttons always match whether
 * docking is enabled.
 */
using System;
using System.Web;
using System.Web.UI.WebControls;
using System.Web.UI.HtmlControls;

using Telerik.WebControls;

namespace Telerik.DockExamplesCSharp.Dock.Examples.MyPortal
{
	public class DefaultCS : Telerik.QuickStart.XhtmlPage
	{
		protected Telerik.WebControls.RadDockingManager RadDockingManager1;
		protected System.Web.UI.WebControls.Button btnSave;
		protected System.Web.UI.WebControls.Button btnEdit;
		protected System.Web.UI.HtmlControls.HtmlGenericControl contextmenuholder;
		protected Telerik.WebControls.RadDockableObject RadDockableObject1;
		protected Telerik.WebControls.RadDockableObject RadDockableObject2;
		protected Telerik.WebControls.RadDockingZone RadDockingZone1;
		protected Telerik.WebControls.RadDockableObject Raddockableobject6;
		protected Telerik.WebControls.RadDockingZone Raddockingzone2;
		protected Telerik.WebControls.RadDockableObject Raddockableobject7;
		protected Telerik.WebControls.RadDockingZone Raddockingzone4;
		protected Telerik.WebControls.RadDockableObject Raddockableobject8;
		protected Telerik.WebControls.RadDockingZone Raddockingzone5;
		protected Telerik.WebControls.RadDockableObject Raddockableobject3;
		protected Telerik.WebControls.RadDockableObject Raddockableobject4;
		protected Telerik.WebControls.RadDockableObject Raddockableobject5;
		protected Telerik.WebControls.RadDockingZone Raddockingzone3;
		protected System.Web.UI.WebControls.Button btnReset;

		/// <summary>
		/// Runs before the click handlers on a postback; those handlers call EnableEdit, which
		/// refreshes the buttons again after any change.
		/// </summary>
		private void Page_Load(object sender, System.EventArgs e)
		{
			if (!IsPostBack)
			{
				if (LoadStateFromSession())
					EnableEdit(false);
			}
            UpdateButtons();
        }

		protected override void OnInit(EventArgs e)
		{
			// Handlers are attached here so they are in place before Load and the postback events
			// are raised.
			InitializeComponent();
			base.OnInit(e);
		}

		private void InitializeComponent()
		{
			this.btnSave.Click += new System.EventHandler(this.btnSave_Click);
			this.btnEdit.Click += new System.EventHandler(this.btnEdit_Click);
			this.btnReset.Click += new System.EventHandler(this.btnReset_Click);
			this.Load += new System.EventHandler(this.Page_Load);
		}

		private void btnSave_Click(object sender, System.EventArgs e)
		{
			SaveStateInSession();
			EnableEdit(false);
		}

		private void btnEdit_Click(object sender, System.EventArgs e)
		{
			EnableEdit(true);
		}

		private void btnReset_Click(object sender, System.EventArgs e)
		{
			ResetState();
		}

		private void ResetState()
		{
			Session["MyPortalState"] = null;
			// Redirecting to the same URL makes the next request a fresh GET. Page_Load then finds
			// no stored state and the layout defined in the markup appears.
			Response.Redirect(Request.Url.AbsoluteUri);
		}

		private void SaveStateInSession()
		{
			Session["MyPortalState"] = this.RadDockingManager1.SaveState();
		}

		/// <summary>
		/// Returns true only when the session holds a string produced by SaveState. A null entry
		/// (first visit or after Reset) or any other type leaves the manager unchanged.
		/// </summary>
		private bool LoadStateFromSession()
		{
			object state = Session["MyPortalState"];
			if (state is string)
			{
				this.RadDockingManager1.LoadState((string)state);
				return true;
			}
			return false;
		}

		/// <summary>
		/// The only place that toggles docking, so button visibility stays in step with it.
		/// </summary>
		private void EnableEdit(bool enabled)
		{
			this.RadDockingManager1.DockEnabled = enabled;
            UpdateButtons();
		}

        /// <summary>
        /// In edit mode, Save, Reset and the context menu holder are shown and Edit is hidden.
        /// Outside edit mode it is the reverse.
        /// </summary>
        private void UpdateButtons()
        {
            bool dockEnabled = this.RadDockingManager1.DockEnabled;
            btnReset.Visible = dockEnabled;						
            btnSave.Visible = dockEnabled;
            btnEdit.Visible = !dockEnabled;
            contextmenuholder.Visible = dockEnabled;
        }
	}
}
