using System.ComponentModel;
using System.Web.UI;
using System.Web.UI.WebControls;

namespace Telerik.WebControls
{
	/// <summary>
	/// An area that objects dock in. The objects declared in it are its place in the markup
	/// only: it renders the objects that the manager's layout places in it, in their order.
	/// </summary>
	[ParseChildren(false)]
	[PersistChildren(true)]
	public class RadDockingZone : WebControl
	{
		public RadDockingZone() : base(HtmlTextWriterTag.Div)
		{
		}

		[DefaultValue(true)]
		[Description("Gets or sets whether objects can be dropped in this zone and dragged out of it.")]
		public bool DockEnabled
		{
			get { return RadDockingManager.GetValue(ViewState, "DockEnabled", true); }
			set { ViewState["DockEnabled"] = value; }
		}

		[DefaultValue(RadDockingZoneType.Vertical)]
		[Description("Gets or sets whether docked objects are stacked or lined up.")]
		public RadDockingZoneType Type
		{
			get { return RadDockingManager.GetValue(ViewState, "Type", RadDockingZoneType.Vertical); }
			set { ViewState["Type"] = value; }
		}

		[DefaultValue(false)]
		[Description("Gets or sets whether every docked object is stretched across the zone.")]
		public bool ExpandAll
		{
			get { return RadDockingManager.GetValue(ViewState, "ExpandAll", false); }
			set { ViewState["ExpandAll"] = value; }
		}

		protected override void AddAttributesToRender(HtmlTextWriter writer)
		{
			writer.AddAttribute(HtmlTextWriterAttribute.Class, "RadDockZone RadDockZone" + Type + (ExpandAll ? " RadDockZoneExpand" : ""));

			base.AddAttributesToRender(writer);
		}

		protected override void RenderContents(HtmlTextWriter writer)
		{
			RadDockingManager manager = RadDockingManager.GetCurrent(Page);

			if (manager != null)
			{
				manager.RenderDocked(writer, this);
			}
		}
	}
}
