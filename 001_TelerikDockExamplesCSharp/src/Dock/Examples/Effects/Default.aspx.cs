using System;
using System.ComponentModel;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using Telerik.WebControls;

namespace Telerik.DockExamplesCSharp.Dock.Examples.Effects
{
	/// <summary>
	/// Lets the user view, change and reset the manager's visual effect settings.
	/// </summary>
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
		protected System.Web.UI.WebControls.CheckBox chkEffects;
		protected System.Web.UI.WebControls.TextBox txtUpdateRate;
		protected System.Web.UI.WebControls.TextBox txtDuration;
		protected System.Web.UI.WebControls.Button btnApply;
		protected System.Web.UI.WebControls.Button btnReset;
		#endregion

		private void Page_Load(object sender, System.EventArgs e)
		{
			// Display current docking manager settings in the UI
			if(!IsPostBack)
			{
				// These values are loaded only on the first request. On postback the text boxes
				// keep what the user typed, so it is not overwritten before the handlers read it.
				this.chkEffects.Checked = this.RadDockingManager1.EffectsEnabled;
				this.txtUpdateRate.Text = this.RadDockingManager1.EffectsUpdateRate.ToString();
				this.txtDuration.Text = this.RadDockingManager1.EffectsDuration.ToString();
			}
		}

		#region Web Form Designer generated code
		protected override void OnInit(EventArgs e)
		{
			//
			// CODEGEN: This call is required by the ASP.NET Web Form Designer.
			//
			InitializeComponent();
			base.OnInit(e);
		}
		
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{    
			this.Load += new System.EventHandler(this.Page_Load);
			this.chkEffects.CheckedChanged += new System.EventHandler(this.chkEffects_CheckedChanged);
			this.btnApply.Click += new System.EventHandler(this.btnApply_Click);
			this.btnReset.Click += new System.EventHandler(this.btnReset_Click);
		}
		#endregion

		/// <summary>
		/// Toggling effects also reapplies the text box values, so any unapplied edits to the rate
		/// and duration take effect as well.
		/// </summary>
		private void chkEffects_CheckedChanged(object sender, System.EventArgs e)
		{
			// Disable/enable visual effects
			this.RadDockingManager1.EffectsEnabled = this.chkEffects.Checked;
			ApplyEffectsSettings();
		}

		private void btnApply_Click(object sender, System.EventArgs e)
		{
			// The user has provided updated values about effects settings. Apply these values now.
			ApplyEffectsSettings();
		}

		private void btnReset_Click(object sender, System.EventArgs e)
		{
			// Reset dock manager effect settings to their default values and display them
			this.RadDockingManager1.EffectsUpdateRate = 50;
			this.RadDockingManager1.EffectsDuration = 0.3f;
			this.txtUpdateRate.Text = this.RadDockingManager1.EffectsUpdateRate.ToString();
			// ToString uses the current culture, so 0.3 may show as "0,3". float.TryParse reads it
			// back with the same culture.
			this.txtDuration.Text = this.RadDockingManager1.EffectsDuration.ToString();
		}

		private void ApplyEffectsSettings()
		{
			// Both values are read before either is applied. Empty, non-numeric or out-of-range
			// text in either box changes neither setting, and the boxes show the ones in force.
			int updateRate;
			float duration;
			if(int.TryParse(this.txtUpdateRate.Text, out updateRate) && float.TryParse(this.txtDuration.Text, out duration))
			{
				this.RadDockingManager1.EffectsUpdateRate = updateRate;
				this.RadDockingManager1.EffectsDuration = duration;
			}
			else
			{
				this.txtUpdateRate.Text = this.RadDockingManager1.EffectsUpdateRate.ToString();
				this.txtDuration.Text = this.RadDockingManager1.EffectsDuration.ToString();
			}
		}
	}
}
