/*
 * Page class that holds one docking manager, four dockable objects and two docking zones, with no
 * server logic; OnInit only wires an empty Page_Load to the Load event.
 */
namespace Telerik.DockExamplesCSharp.Dock.Examples.DockingZoneExpandAll
{
    using System;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using Telerik.WebControls;

    public class DefaultCS : Telerik.QuickStart.XhtmlPage
    {
        #region DeclareControlsHack
		protected Telerik.WebControls.RadDockingManager RadDockingManager1;
		protected Telerik.WebControls.RadDockableObject RadDockableObject1;
		protected Telerik.WebControls.RadDockableObject RadDockableObject2;
		protected Telerik.WebControls.RadDockingZone RadDockingZone1;
		protected Telerik.WebControls.RadDockableObject RadDockableObject3;
		protected Telerik.WebControls.RadDockableObject RadDockableObject4;
		protected Telerik.WebControls.RadDockingZone RadDockingZone2;
        #endregion

        private void Page_Load(object sender, System.EventArgs e)
        {
        }

        /// <summary>
        /// InitializeComponent comes first so the Load handler is attached before the page reaches
        /// its Load stage.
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
