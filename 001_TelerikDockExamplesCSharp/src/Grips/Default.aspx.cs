/*
 * Page class that holds one docking manager, eight docking zones and three dockable objects, with
 * no server logic of its own; OnInit only wires an empty Page_Load to the Load event.
 */
namespace Telerik.DockExamplesCSharp.Grips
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
		protected Telerik.WebControls.RadDockingZone Raddockingzone5;
		protected Telerik.WebControls.RadDockableObject RadDockableObject1;
		protected Telerik.WebControls.RadDockableObject RadDockableObject2;
		protected Telerik.WebControls.RadDockingZone RadDockingZone1;
		protected Telerik.WebControls.RadDockingZone Raddockingzone8;
		protected Telerik.WebControls.RadDockingZone Raddockingzone7;
		protected Telerik.WebControls.RadDockingZone RadDockingZone2;
		protected Telerik.WebControls.RadDockingZone Raddockingzone6;
		protected Telerik.WebControls.RadDockingZone Raddockingzone4;
		protected Telerik.WebControls.RadDockableObject RadDockableObject3;
        #endregion

        /// <summary>
        /// Empty, so the controls render as they are declared.
        /// </summary>
        private void Page_Load(object sender, System.EventArgs e)
        {
        }

        /// <summary>
        /// InitializeComponent runs before base.OnInit so the Load handler is attached before the
        /// page reaches its Load stage.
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
