/*
 * Two checkboxes show and set the docking manager's drag display options. On the first request the
 * boxes are filled from the manager's current values. After that, their CheckedChanged handlers
 * copy each changed value back to the manager.
 */
using System;
using System.Web;
using System.Web.UI.WebControls;

using Telerik.WebControls;

namespace Telerik.DockExamplesCSharp.ShowContentWhileDragging
{
	public class DefaultCS : Telerik.QuickStart.XhtmlPage
	{
		protected System.Web.UI.WebControls.CheckBox ChkShowContentWhileDragging;
		protected System.Web.UI.WebControls.CheckBox ChkShowToolTipWhileDragging;
		protected Telerik.WebControls.RadDockableObject RadDockableObject1;
		protected Telerik.WebControls.RadDockingZone RadDockingZone1;
		protected Telerik.WebControls.RadDockingZone RadDockingZone2;
		protected Telerik.WebControls.RadDockingManager RadDockingManager1;

		private void Page_Load(object sender, System.EventArgs e)
		{
			if (!IsPostBack)
			{
				// Done only on the first request so that posted checkbox values are not
				// overwritten by the manager's settings.
				ChkShowContentWhileDragging.Checked = this.RadDockingManager1.ShowContentWhileDragging;
				ChkShowToolTipWhileDragging.Checked = this.RadDockingManager1.ShowToolTipWhileDragging;
			}
		}

		protected override void OnInit(EventArgs e)
		{
			InitializeComponent();
			base.OnInit(e);
		}

		private void InitializeComponent()
		{
			this.ChkShowContentWhileDragging.CheckedChanged += new System.EventHandler(this.ChkShowContentWhileDragging_CheckedChanged);
			this.ChkShowToolTipWhileDragging.CheckedChanged += new System.EventHandler(this.ChkShowToolTipWhileDragging_CheckedChanged);
			this.Load += new System.EventHandler(this.Page_Load);
		}

		private void ChkShowContentWhileDragging_CheckedChanged(object sender, System.EventArgs e)
		{
			// Raised on a postback only when this box's value differs from its previous one.
			this.RadDockingManager1.ShowContentWhileDragging = ChkShowContentWhileDragging.Checked;
		}

		private void ChkShowToolTipWhileDragging_CheckedChanged(object sender, System.EventArgs e)
		{
			// Same pattern for the tooltip option.
			this.RadDockingManager1.ShowToolTipWhileDragging = ChkShowToolTipWhileDragging.Checked;
		}
	}
}
