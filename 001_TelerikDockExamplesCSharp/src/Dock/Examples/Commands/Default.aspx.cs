/*
 * Reports server-side commands raised by two dockable objects. InitializeComponent subscribes each
 * object's Command event to its own handler. Both handlers forward to RadDockableObject_Command,
 * which casts the sender and event arguments and writes the command name and the object ID into
 * labelMsg.
 */
namespace Telerik.DockExamplesCSharp.Dock.Examples.Commands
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
		protected Telerik.WebControls.RadDockingZone RadDockingZone2;
		protected System.Web.UI.WebControls.Panel MsgPanel;
		protected System.Web.UI.WebControls.Label labelMsg;
        #endregion

        private void Page_Load(object sender, System.EventArgs e)
        {
        }

        protected override void OnInit(EventArgs e)
        {
            //
            // CODEGEN: This call is required by the ASP.NET Web Form Designer.
            //
            InitializeComponent();
            base.OnInit(e);
        }

        private void InitializeComponent()
        {
            this.RadDockableObject1.Command += new System.EventHandler(this.RadDockableObject_Command1);
            this.Load += new System.EventHandler(this.Page_Load);
            this.RadDockableObject2.Command += new System.EventHandler(this.RadDockableObject_Command2);

        }

        /// <summary>
        /// The per-object handlers only forward; the shared method tells the objects apart through
        /// sender.
        /// </summary>
        private void RadDockableObject_Command1(object sender, System.EventArgs e)
        {
            RadDockableObject_Command(sender, e);
        }

        private void RadDockableObject_Command2(object sender, System.EventArgs e)
        {
            RadDockableObject_Command(sender, e);
        }

        private void RadDockableObject_Command(object sender, System.EventArgs e)
        {
            // Both casts assume a Command event from a RadDockableObject carrying
            // RadDockableObjectCommandEventArgs; any other sender or argument type throws
            // InvalidCastException.
            RadDockableObject dockableObject = (RadDockableObject)sender;
            RadDockableObjectCommandEventArgs commandArgs = (RadDockableObjectCommandEventArgs)e;

            // Each command overwrites the label, so only the latest command shows; a command on
            // RadDockableObject2 puts that ID in bold after the command name.
            labelMsg.Text = string.Format("Command <strong>{0}</strong> of <strong>{1}</strong> has executed on the server.", commandArgs.Command.Name , dockableObject.ID);
        }
    }
}
