/*
 * Builds two dockable objects in code and places one in each docking zone. OnInit calls
 * CreateDockableObjects after base.OnInit. One object takes its content from a user-control
 * template, and the other gets a label, a line break and a button added to its Container.
 */
namespace Telerik.DockExamplesCSharp.Dock.Examples.DockableObjectDynamicCreation
{
    using System;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using Telerik.WebControls;

    public class DefaultCS : Telerik.QuickStart.XhtmlPage
    {
		#region DeclareControlsHack
		protected Telerik.WebControls.RadDockingZone RadDockingZone1;
		protected Telerik.WebControls.RadDockingManager RadDockingManager1;
		protected Telerik.WebControls.RadDockingZone RadDockingZone2;
		#endregion

        private void Page_Load(object sender, System.EventArgs e)
        {
        }

        protected override void OnInit(EventArgs e) {
            //
            // CODEGEN: This call is required by the ASP.NET Web Form Designer.
            //
			InitializeComponent();
			base.OnInit(e);
            // Runs on every request, postbacks included, because controls added in code are not
            // kept between requests and must be created again each time.
            CreateDockableObjects();
		}

		private void InitializeComponent() {    
			this.Load += new System.EventHandler(this.Page_Load);
        }


        private void CreateDockableObjects()
        {
            //Two ways to create dockable objects

            //Create dockable object from user control
            RadDockableObject dockableObject = CreateDockableObjectFromAscx();
         
         
            //Create dockable object from controls
            RadDockableObject dockableObjectB = CreateDockableObjectFromControls();
         
            RadDockingZone1.Controls.Add(dockableObject);
            RadDockingZone2.Controls.Add(dockableObjectB);
        }


        private RadDockableObject CreateDockableObjectFromAscx()
        {
            RadDockableObject rdo = new RadDockableObject();
            // Fixed IDs give the object the same identity on every request, so posted data maps
            // back to it.
            rdo.ID = "RadDockableObject1";
            rdo.Text = "Object 1";
            // LoadTemplate turns the .ascx file into an ITemplate, so this object renders that
            // user control's content.
            rdo.ContentTemplate = this.Page.LoadTemplate("WebUserControl1.ascx");           
            return rdo;
        }


        private RadDockableObject CreateDockableObjectFromControls()
        {
            RadDockableObject rdo = new RadDockableObject();
            rdo.Text = "Object 2";
            rdo.ID = "RadDockableObject3";


            Label lblhallo = new Label();
            lblhallo.Text = "Hallo, world!";

            Button btn = new Button();
            btn.Text = "Try Postback";

            //Load the controls in the dockable object Container
            rdo.Container.Controls.Add(lblhallo);
            // The literal puts two line breaks between the label and the button.
            rdo.Container.Controls.Add(new LiteralControl("<br/><br/>"));
            // The button gets no Click handler, so clicking it only posts the page back and the
            // objects are built again.
            rdo.Container.Controls.Add(btn);

            return rdo;
        }
    }
}
