/*
 * Lets check boxes switch docking on and off at three levels, the manager, each zone and each
 * dockable object, and set each object's ShowTitleBarWhenDisabled. Every CheckedChanged handler
 * writes its box's value straight into the matching control property. OnPreRender then calls
 * UpdateCheckBoxState, which reads all those properties back into the boxes after the handlers
 * have run, so the boxes show the settings in force. Four UpdateN_Click methods, not subscribed in
 * this class, each copy a text box inside one object into a fresh label in a panel of the same
 * object.
 */
namespace Telerik.DockExamplesCSharp.DockEnabled
{
    using System;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using Telerik.WebControls;

    public class DefaultCS : Telerik.QuickStart.XhtmlPage
    {
        #region DeclareControlsHack
		protected Telerik.WebControls.RadDockingManager RadDockingManager1;
		protected Telerik.WebControls.RadDockingZone RadDockingZone1;
		protected Telerik.WebControls.RadDockingZone RadDockingZone2;
		protected Telerik.WebControls.RadDockableObject RadDockableObject1;
		protected Telerik.WebControls.RadDockableObject RadDockableObject2;
		protected Telerik.WebControls.RadDockableObject RadDockableObject3;
		protected Telerik.WebControls.RadDockableObject RadDockableObject4;
		protected System.Web.UI.WebControls.CheckBox chkBoxEnableManager;
		protected System.Web.UI.WebControls.CheckBox chkBoxEnableZone1;
		protected System.Web.UI.WebControls.CheckBox chkBoxEnableZone2;
		protected System.Web.UI.WebControls.CheckBox chkBoxEnableObject1;
		protected System.Web.UI.WebControls.CheckBox chkBoxEnableObject2;
		protected System.Web.UI.WebControls.CheckBox chkBoxEnableObject3;
		protected System.Web.UI.WebControls.CheckBox chkBoxEnableObject4;
		protected System.Web.UI.WebControls.CheckBox chkBoxShowTitleObject1;
		protected System.Web.UI.WebControls.CheckBox chkBoxShowTitleObject2;
		protected System.Web.UI.WebControls.CheckBox chkBoxShowTitleObject3;
		protected System.Web.UI.WebControls.CheckBox chkBoxShowTitleObject4;
        #endregion

        private void Page_Load(object sender, System.EventArgs e)
        {
        }

        protected override void OnInit(EventArgs e) {
			InitializeComponent();
			base.OnInit(e);
		}
		/// <summary>
		/// PreRender comes after the postback change events, so the read-back sees the changes
		/// those handlers just made.
		/// </summary>
		protected override void OnPreRender(EventArgs e) {
            UpdateCheckBoxState();
            base.OnPreRender(e);
		}
        private void InitializeComponent()
        {

			this.Load += new System.EventHandler(this.Page_Load);
			this.chkBoxEnableManager.CheckedChanged += new System.EventHandler(this.chkBoxEnableManager_CheckedChanged);
			this.chkBoxEnableZone1.CheckedChanged += new System.EventHandler(this.chkBoxEnableZone1_CheckedChanged);
			this.chkBoxEnableZone2.CheckedChanged += new System.EventHandler(this.chkBoxEnableZone2_CheckedChanged);
			this.chkBoxEnableObject1.CheckedChanged += new System.EventHandler(this.chkBoxEnableObject1_CheckedChanged);
			this.chkBoxEnableObject2.CheckedChanged += new System.EventHandler(this.chkBoxEnableObject2_CheckedChanged);
			this.chkBoxEnableObject3.CheckedChanged += new System.EventHandler(this.chkBoxEnableObject3_CheckedChanged);
			this.chkBoxEnableObject4.CheckedChanged += new System.EventHandler(this.chkBoxEnableObject4_CheckedChanged);
			this.chkBoxShowTitleObject1.CheckedChanged += new System.EventHandler(this.chkBoxShowTitleObject1_CheckedChanged);
			this.chkBoxShowTitleObject2.CheckedChanged += new System.EventHandler(this.chkBoxShowTitleObject2_CheckedChanged);
			this.chkBoxShowTitleObject3.CheckedChanged += new System.EventHandler(this.chkBoxShowTitleObject3_CheckedChanged);
			this.chkBoxShowTitleObject4.CheckedChanged += new System.EventHandler(this.chkBoxShowTitleObject4_CheckedChanged);

        }

        /// <summary>
        /// Overwrites every box on each request, so a box always shows its control's current
        /// property rather than what was posted.
        /// </summary>
        private void UpdateCheckBoxState()
        {
            chkBoxEnableManager.Checked = RadDockingManager1.DockEnabled;

            chkBoxEnableZone1.Checked = RadDockingZone1.DockEnabled;
            chkBoxEnableZone2.Checked = RadDockingZone2.DockEnabled;

            // An object counts as enabled for any DockingMode other than Disabled, so a
            // non-Default mode still leaves its box checked.
            chkBoxEnableObject1.Checked = (RadDockableObject1.DockingMode != RadDockingModeFlags.Disabled);
            chkBoxEnableObject2.Checked = (RadDockableObject2.DockingMode != RadDockingModeFlags.Disabled);
            chkBoxEnableObject3.Checked = (RadDockableObject3.DockingMode != RadDockingModeFlags.Disabled);
            chkBoxEnableObject4.Checked = (RadDockableObject4.DockingMode != RadDockingModeFlags.Disabled);

            chkBoxShowTitleObject1.Checked = RadDockableObject1.ShowTitleBarWhenDisabled;
            chkBoxShowTitleObject2.Checked = RadDockableObject2.ShowTitleBarWhenDisabled;
            chkBoxShowTitleObject3.Checked = RadDockableObject3.ShowTitleBarWhenDisabled;
            chkBoxShowTitleObject4.Checked = RadDockableObject4.ShowTitleBarWhenDisabled;
        }

        private void chkBoxEnableManager_CheckedChanged(object sender, System.EventArgs e)
        {
            // This handler changes only the manager's flag; the zone and object settings are left
            // as they are.
            RadDockingManager1.DockEnabled = chkBoxEnableManager.Checked;
        }

        private void chkBoxEnableZone1_CheckedChanged(object sender, System.EventArgs e)
        {
            // Sets this zone alone; the other zone and the manager keep their flags.
            RadDockingZone1.DockEnabled = chkBoxEnableZone1.Checked;
        }

        private void chkBoxEnableZone2_CheckedChanged(object sender, System.EventArgs e)
        {
            RadDockingZone2.DockEnabled = chkBoxEnableZone2.Checked;
        }

        private void chkBoxEnableObject1_CheckedChanged(object sender, System.EventArgs e)
        {
            // Re-enabling always sets Default, whatever mode the object had before it was
            // disabled.
            if (chkBoxEnableObject1.Checked)
                RadDockableObject1.DockingMode = RadDockingModeFlags.Default;
            else
                RadDockableObject1.DockingMode = RadDockingModeFlags.Disabled;
        }

        private void chkBoxEnableObject2_CheckedChanged(object sender, System.EventArgs e)
        {
            // Same switch as for object 1, applied to RadDockableObject2.
            if (chkBoxEnableObject2.Checked)
                RadDockableObject2.DockingMode = RadDockingModeFlags.Default;
            else
                RadDockableObject2.DockingMode = RadDockingModeFlags.Disabled;
        }

        private void chkBoxEnableObject3_CheckedChanged(object sender, System.EventArgs e)
        {
            // Same switch as for object 1, applied to RadDockableObject3.
            if (chkBoxEnableObject3.Checked)
                RadDockableObject3.DockingMode = RadDockingModeFlags.Default;
            else
                RadDockableObject3.DockingMode = RadDockingModeFlags.Disabled;
        }

        private void chkBoxEnableObject4_CheckedChanged(object sender, System.EventArgs e)
        {
            // Same switch as for object 1, applied to RadDockableObject4.
            if (chkBoxEnableObject4.Checked)
                RadDockableObject4.DockingMode = RadDockingModeFlags.Default;
            else
                RadDockableObject4.DockingMode = RadDockingModeFlags.Disabled;
        }

        protected void Update1_Click(object sender, EventArgs e)
        {
            // If either ID is missing, FindControl returns null and the next use of the result
            // throws NullReferenceException.
            TextBox txtBoxHolder1 = (TextBox)RadDockableObject1.FindControl("TextBox1");

            // The control found as Label1 is used as a Panel; clearing it first means each click
            // shows only the latest text.
            Panel panelHolder1 = (Panel)RadDockableObject1.FindControl("Label1");
            panelHolder1.Controls.Clear();
            Label insertingLabel1 = new Label();
            // HtmlEncode makes typed markup show as text, so entering <b> puts &lt;b&gt; into the
            // page source instead of a bold tag.
            insertingLabel1.Text = Server.HtmlEncode(txtBoxHolder1.Text);

            panelHolder1.Controls.Add(insertingLabel1);
        }

        protected void Update2_Click(object sender, EventArgs e)
        {
            // Same steps as Update1_Click, using TextBox2 and Label2 inside RadDockableObject2.
            TextBox txtBoxHolder2 = (TextBox)RadDockableObject2.FindControl("TextBox2");

            Panel panelHolder2 = (Panel)RadDockableObject2.FindControl("Label2");
            panelHolder2.Controls.Clear();
            Label insertingLabel2 = new Label();
            insertingLabel2.Text = Server.HtmlEncode(txtBoxHolder2.Text);

            panelHolder2.Controls.Add(insertingLabel2);
        }

        protected void Update3_Click(object sender, EventArgs e)
        {
            // Same steps as Update1_Click, using TextBox3 and Label3 inside RadDockableObject3.
            TextBox txtBoxHolder3 = (TextBox)RadDockableObject3.FindControl("TextBox3");

            Panel panelHolder3 = (Panel)RadDockableObject3.FindControl("Label3");

            panelHolder3.Controls.Clear();
            Label insertingLabel3 = new Label();
            insertingLabel3.Text = Server.HtmlEncode(txtBoxHolder3.Text);

            panelHolder3.Controls.Add(insertingLabel3);
        }

        protected void Update4_Click(object sender, EventArgs e)
        {
            // Same steps as Update1_Click, using TextBox4 and Label4 inside RadDockableObject4.
            TextBox txtBoxHolder4 = (TextBox)RadDockableObject4.FindControl("TextBox4");

            Panel panelHolder4 = (Panel)RadDockableObject4.FindControl("Label4");

            panelHolder4.Controls.Clear();
            Label insertingLabel4 = new Label();
            insertingLabel4.Text = Server.HtmlEncode(txtBoxHolder4.Text);

            panelHolder4.Controls.Add(insertingLabel4);
        }

        private void chkBoxShowTitleObject1_CheckedChanged(object sender, System.EventArgs e)
        {
            // The flag is stored on the object and shown again in the box by the read-back in
            // OnPreRender.
            RadDockableObject1.ShowTitleBarWhenDisabled = chkBoxShowTitleObject1.Checked;
        }

        private void chkBoxShowTitleObject2_CheckedChanged(object sender, System.EventArgs e)
        {
            // Same as for object 1, applied to RadDockableObject2.
            RadDockableObject2.ShowTitleBarWhenDisabled = chkBoxShowTitleObject2.Checked;
        }

        private void chkBoxShowTitleObject3_CheckedChanged(object sender, System.EventArgs e)
        {
            // Same as for object 1, applied to RadDockableObject3.
            RadDockableObject3.ShowTitleBarWhenDisabled = chkBoxShowTitleObject3.Checked;
        }

        private void chkBoxShowTitleObject4_CheckedChanged(object sender, System.EventArgs e)
        {
            // Same as for object 1, applied to RadDockableObject4.
            RadDockableObject4.ShowTitleBarWhenDisabled = chkBoxShowTitleObject4.Checked;
        }
    }
}
