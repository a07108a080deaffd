/*
 * Page class that holds one docking manager, four dockable objects and two docking zones, with no
 * server-side behaviour; OnInit wires the Load event to a Page_Load that does nothing.
 */
namespace Telerik.DockExamplesCSharp.Behaviors
{
    using System;
    using System.Web.UI;
    using System.Web.UI.WebControls;

    public class DefaultCS : Telerik.QuickStart.XhtmlPage
    {
		#region DeclareControlsHack
		protected Telerik.WebControls.RadDockingManager RadDockingManager1;
		protected Telerik.WebControls.RadDockableObject RadDockableObject2;
		protected Telerik.WebControls.RadDockableObject Raddockableobject3;
		protected Telerik.WebControls.RadDockingZone RadDockingZone1;
		protected Telerik.WebControls.RadDockableObject RadDockableObject1;
		protected Telerik.WebControls.RadDockableObject Raddockableobject4;
		protected Telerik.WebControls.RadDockingZone RadDockingZone2;
		#endregion

        /// <summary>
        /// Left empty, so the page renders its controls exactly as they are declared.
        /// </summary>
        private void Page_Load(object sender, System.EventArgs e)
        {
        }

        protected override void OnInit(EventArgs e) {
			InitializeComponent();
			base.OnInit(e);
		}

		private void InitializeComponent() {    
			this.Load += new System.EventHandler(this.Page_Load);
		}
    }
}
