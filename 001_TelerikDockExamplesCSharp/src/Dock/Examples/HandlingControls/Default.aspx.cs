/*
 * Reaches controls nested inside two dockable objects through FindControl. Page_Load attaches
 * ButtonUpdate_Click to the button found in RadDockableObject1 and fills TextBox1 on the first
 * request only. That handler copies the text box into a new label inside the control found as
 * Label1. Button1_Click, which this class does not subscribe, puts a timestamped label into the
 * control found as Label2 in RadDockableObject2.
 */
namespace Telerik.DockExamplesCSharp.Dock.Examples.HandlingControls
{
    using System;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using Telerik.WebControls;

    public class DefaultCS : Telerik.QuickStart.XhtmlPage
    {
        #region DeclareControlsHack
		protected Telerik.WebControls.RadDockableObject RadDockableObject1;
		protected Telerik.WebControls.RadDockingManager RadDockingManager1;
		protected Telerik.WebControls.RadDockingZone RadDockingZone1;
		protected Telerik.WebControls.RadDockingZone RadDockingZone2;
		protected Telerik.WebControls.RadDockableObject RadDockableObject2;
        #endregion

        private void Page_Load(object sender, System.EventArgs e)
        {
            Button btn = (Button)RadDockableObject1.FindControl("ButtonUpdate");
            // Attached on every request, postbacks included, because subscriptions made in code
            // are not kept between requests.
            btn.Click += new System.EventHandler(ButtonUpdate_Click);

            // Seeding only on the first request keeps the text the user posted back.
            if (!IsPostBack)
            {
                TextBox txtBoxHolder1 = (TextBox)RadDockableObject1.FindControl("TextBox1");
                txtBoxHolder1.Text = "some text";
            }
        }

        protected override void OnInit(EventArgs e) {
			InitializeComponent();
			base.OnInit(e);
		}

		private void InitializeComponent() {    
			this.Load += new System.EventHandler(this.Page_Load);
		}

        private void ButtonUpdate_Click(object sender, EventArgs e)
        {
            //This is the getter Code

            TextBox txtBoxHolder1= (TextBox)RadDockableObject1.FindControl("TextBox1");

            // The control with ID Label1 is used as a Panel; clearing it first means repeated
            // clicks leave a single label.
            Panel panelHolder1= (Panel)RadDockableObject1.FindControl("Label1");
            panelHolder1.Controls.Clear();
            Label insertingLabel1 = new Label();
            insertingLabel1.Text = Server.HtmlEncode(txtBoxHolder1.Text);

            panelHolder1.Controls.Add(insertingLabel1);
        }

        protected void Button1_Click(object sender, EventArgs e)
        {
            // Use the Button var "sender" to determine which button has been clicked
            // Or check the Button1.UniqueID
            Button btn = (Button)sender;

            Panel pnlControlFinder = (Panel)RadDockableObject2.FindControl("Label2");
            // Clearing first keeps only the latest click's label.
            pnlControlFinder.Controls.Clear();

            Label labelToDisplay = new Label();
            labelToDisplay.Text = String.Format("[{0}] clicked at {1}", btn.ID, DateTime.Now.ToLongTimeString());

            pnlControlFinder.Controls.Add(labelToDisplay);
        }
    }
}
