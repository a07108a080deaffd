using System.ComponentModel;
using System.Web.UI;
using System.Web.UI.WebControls;

namespace Telerik.WebControls
{
	public class RadDockableObjectTitleBarStyle : TableStyle
	{
		/// <summary>
		/// -1 in the base means unset; the defaults are mapped onto it so they are not persisted.
		/// </summary>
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

				if (cellSpacing == -1)
				{
					return DefaultCellSpacing;
				}

				return cellSpacing;
			}

			set
			{
				// Storing the default as -1 keeps it out of view state and keeps IsModified false
				// for it.
				if (value == DefaultCellSpacing)
				{
					base.CellSpacing = -1;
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
				// 0 is stored as unset here, so an explicit zero padding reads back as the
				// default, also 0.
				if (value == DefaultCellPadding)
				{
					base.CellPadding = -1;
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
				return (!IsEmpty);
			}
		}
	}
}
