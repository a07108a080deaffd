/*
 * A table style for the title bar in which CellSpacing defaults to 1 and CellPadding to 0, where
 * the base uses -1 as its unset value. Each getter maps the base's -1 to this default. Each setter
 * stores the default as -1, so the default is never written as a real value. IsModified reports
 * whether any style property is set, based on the base IsEmpty.
 */
using System.ComponentModel;
using System.Web.UI;
using System.Web.UI.WebControls;

namespace Telerik.WebControls
{
	public class RadDockableObjectTitleBarStyle : TableStyle
	{
		private const int DefaultCellSpacing = 1;
		private const int DefaultCellPadding = 0;

		[DefaultValue(DefaultCellSpacing)]
		[Description("Gets or sets the distance between table cells.")]
		[NotifyParentProperty(true)]
		[Bindable(true)]
		public override int CellSpacing
		{
			get
			{
				int cellSpacing = base.CellSpacing;

				// -1 means unset in the base, so a fresh style reads CellSpacing as 1.
				if (cellSpacing == -1)
				{
					return DefaultCellSpacing;
				}

				return cellSpacing;
			}

			set
			{
				// The default is stored as unset (-1); while it is unset already, the base is left
				// alone, so the default stays out of view state and keeps IsModified false.
				if (value == DefaultCellSpacing)
				{
					if (base.CellSpacing != -1)
					{
						base.CellSpacing = -1;
					}

					return;
				}

				base.CellSpacing = value;
			}
		}

		[DefaultValue(DefaultCellPadding)]
		[Description("Gets or sets the amount of space between the contents of the cell and the cell's border.")]
		[NotifyParentProperty(true)]
		[Bindable(true)]
		public override int CellPadding
		{
			get
			{
				int cellPadding = base.CellPadding;

				if (cellPadding == -1)
				{
					return DefaultCellPadding;
				}

				return cellPadding;
			}

			set
			{
				// Same scheme as CellSpacing: setting 5 and then 0 puts the base back to -1, and
				// the getter reads 0 again.
				if (value == DefaultCellPadding)
				{
					if (base.CellPadding != -1)
					{
						base.CellPadding = -1;
					}

					return;
				}

				base.CellPadding = value;
			}
		}

		[Bindable(true)]
		[DefaultValue("")]
		[Description("Gets or sets the URL of an image to display in the background.")]
		[NotifyParentProperty(true)]
		public override string BackImageUrl
		{
			get { return base.BackImageUrl; }
			set { base.BackImageUrl = value; }
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public bool IsModified
		{
			get
			{
				// True once any property of this style has been set, as the base IsEmpty reports.
				return (!IsEmpty);
			}
		}
	}
}
