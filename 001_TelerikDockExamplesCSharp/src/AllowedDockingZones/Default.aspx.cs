/*
 * Page class that holds one docking manager, four dockable objects and four docking zones as
 * fields and runs no server logic of its own; its only work is hooking the empty Page_Load to the
 * Load event during OnInit.
 */
namespace Telerik.DockExamplesCSharp.AllowedDockingZones
{
    using System;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using Telerik.WebControls;

    public class DefaultCS : Telerik.QuickStart.XhtmlPage
    {
		#region DeclareControlsHack
		protected Telerik.WebControls.RadDockingManager RadDockingManager1;
		protected Telerik.WebControls.RadDockableObject RadDockableObject2;
		protected Telerik.WebControls.RadDockableObject Raddockableobject3;
		protected Telerik.WebControls.RadDockingZone RadDockingZone1;
		protected Telerik.WebControls.RadDockingZone RadDockingZone2;
		protected Telerik.WebControls.RadDockableObject Raddockableobject4;
		protected Telerik.WebControls.RadDockingZone RadDockingZone3;
		protected Telerik.WebControls.RadDockingZone RadDockingZone4;
		protected Telerik.WebControls.RadDockableObject RadDockableObject1;
		#endregion

        private void Page_Load(object sender, System.EventArgs e)
        {
           

        }

        /// <summary>
        /// InitializeComponent runs before base.OnInit, so the Load handler is attached well before
        /// the Load event is raised later in the page cycle.
        /// </summary>
        protected override void OnInit(EventArgs e) {
			InitializeComponent();
			base.OnInit(e);
		}

		private void InitializeComponent() {    
			this.Load += new System.EventHandler(this.Page_Load);
		}
    }
}
