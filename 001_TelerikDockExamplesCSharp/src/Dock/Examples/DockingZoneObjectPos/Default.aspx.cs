/*
 * Page class that holds one docking manager, four docking zones, four dockable objects and a
 * button, with no server logic of its own; OnInit only wires an empty Page_Load to the Load event.
 */
namespace Telerik.DockExamplesCSharp.Dock.Examples.DockingZoneObjectPos
{
    using System;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using Telerik.WebControls;

    public class DefaultCS : Telerik.QuickStart.XhtmlPage
    {
        #region DeclareControlsHack
		protected Telerik.WebControls.RadDockingManager RadDockingManager1;
		protected Telerik.WebControls.RadDockingZone RadDockingZone3;
		protected Telerik.WebControls.RadDockableObject RadDockableObject1;
		protected Telerik.WebControls.RadDockableObject RadDockableObject2;
		protected Telerik.WebControls.RadDockableObject RadDockableObject3;
		protected Telerik.WebControls.RadDockableObject RadDockableObject4;
		protected Telerik.WebControls.RadDockingZone RadDockingZone1;
		protected Telerik.WebControls.RadDockingZone RadDockingZone2;
		protected Telerik.WebControls.RadDockingZone Raddockingzone4;
		/// <summary>
		/// Button1 gets no Click handler in this class, so a click here only causes a postback.
		/// </summary>
		protected System.Web.UI.WebControls.Button Button1;
        #endregion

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
