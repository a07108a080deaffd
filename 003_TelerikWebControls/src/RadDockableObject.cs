using System;
using System.ComponentModel;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;

namespace Telerik.WebControls
{
	/// <summary>
	/// A box that a visitor drags by its title bar or grips, to dock it in a zone or let it
	/// float. Its content is its <see cref="ContentTemplate"/> and whatever code adds to its
	/// <see cref="Container"/>.
	/// </summary>
	[ParseChildren(true)]
	[PersistChildren(false)]
	public class RadDockableObject : WebControl, INamingContainer, IPostBackEventHandler
	{
		private static readonly object EventCommand = new object();

		private ITemplate _contentTemplate;
		private Control _container = new Control();
		private RadDockableObjectCommandList _commands = new RadDockableObjectCommandList();
		private RadDockableObjectTitleBarStyle _titleBarStyle = new RadDockableObjectTitleBarStyle();
		private StateBag _gripStyleState = new StateBag();
		private RadDockableObjectGripStyle _gripStyle;

		/// <summary>
		/// Set while a zone or the manager renders the object where the layout places it.
		/// </summary>
		private bool _placing = false;

		/// <summary>
		/// The place the manager's layout gives the object: its zone, or else where it floats
		/// (in its place in the markup while it has no position of its own).
		/// </summary>
		internal RadDockingZone DockingZone;
		internal bool Floats;
		internal int Left;
		internal int Top;

		public RadDockableObject() : base(HtmlTextWriterTag.Table)
		{
			_gripStyle = new RadDockableObjectGripStyle(_gripStyleState);
		}

		[DefaultValue("")]
		[Description("Gets or sets the title shown in the title bar.")]
		public string Text
		{
			get { return RadDockingManager.GetValue(ViewState, "Text", string.Empty); }
			set { ViewState["Text"] = value; }
		}

		[DefaultValue(RadDockingModeFlags.Default)]
		[Description("Gets or sets whether the object can float, dock, both or neither.")]
		public RadDockingModeFlags DockingMode
		{
			get { return RadDockingManager.GetValue(ViewState, "DockingMode", RadDockingModeFlags.Default); }
			set { ViewState["DockingMode"] = value; }
		}

		[DefaultValue(false)]
		[Description("Gets or sets whether the title bar stays while docking is disabled for the object.")]
		public bool ShowTitleBarWhenDisabled
		{
			get { return RadDockingManager.GetValue(ViewState, "ShowTitleBarWhenDisabled", false); }
			set { ViewState["ShowTitleBarWhenDisabled"] = value; }
		}

		[TypeConverter(typeof(StringArrayConverter))]
		[Description("Gets or sets the IDs of the zones the object may dock in; none means any zone.")]
		public string[] AllowedZones
		{
			get { return RadDockingManager.GetValue(ViewState, "AllowedZones", new string[0]); }
			set { ViewState["AllowedZones"] = value; }
		}

		[DefaultValue(RadDockableObjectGrips.None)]
		[Description("Gets or sets the sides that get a grip to drag the object by.")]
		public RadDockableObjectGrips Grips
		{
			get { return RadDockingManager.GetValue(ViewState, "Grips", RadDockableObjectGrips.None); }
			set { ViewState["Grips"] = value; }
		}

		[Browsable(false)]
		[PersistenceMode(PersistenceMode.InnerProperty)]
		[TemplateContainer(typeof(RadDockableObject))]
		public ITemplate ContentTemplate
		{
			get { return _contentTemplate; }
			set { _contentTemplate = value; }
		}

		/// <summary>
		/// Holds the object's content: the instantiated template and the controls code adds.
		/// </summary>
		[Browsable(false)]
		public Control Container
		{
			get { return _container; }
		}

		[PersistenceMode(PersistenceMode.InnerProperty)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public RadDockableObjectCommandList Commands
		{
			get { return _commands; }
		}

		[PersistenceMode(PersistenceMode.InnerProperty)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public RadDockableObjectTitleBarStyle TitleBarStyle
		{
			get { return _titleBarStyle; }
		}

		[PersistenceMode(PersistenceMode.InnerProperty)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public RadDockableObjectGripStyle GripStyle
		{
			get { return _gripStyle; }
		}

		/// <summary>
		/// Raised when a command's button is pressed, with
		/// <see cref="RadDockableObjectCommandEventArgs"/>.
		/// </summary>
		public event EventHandler Command
		{
			add { Events.AddHandler(EventCommand, value); }
			remove { Events.RemoveHandler(EventCommand, value); }
		}

		/// <summary>
		/// Whether the object cannot be dragged: its mode, its zone or the manager forbids it.
		/// </summary>
		internal bool IsDockingDisabled
		{
			get
			{
				RadDockingManager manager = RadDockingManager.GetCurrent(Page);

				return (DockingMode == RadDockingModeFlags.Disabled) ||
					((manager != null) && !manager.DockEnabled) ||
					((DockingZone != null) && !DockingZone.DockEnabled);
			}
		}

		internal void RenderPlaced(HtmlTextWriter writer)
		{
			_placing = true;
			RenderControl(writer);
			_placing = false;
		}

		protected virtual void OnCommand(RadDockableObjectCommandEventArgs e)
		{
			EventHandler handler = (EventHandler) Events[EventCommand];

			if (handler != null)
			{
				handler(this, e);
			}
		}

		protected override void OnInit(EventArgs e)
		{
			base.OnInit(e);

			// The content exists before view state and posted values load.
			EnsureChildControls();
		}

		protected override void CreateChildControls()
		{
			Controls.Add(_container);

			if (_contentTemplate != null)
			{
				_contentTemplate.InstantiateIn(_container);
			}
		}

		#region View state

		protected override void TrackViewState()
		{
			base.TrackViewState();

			((IStateManager) _commands).TrackViewState();
			((IStateManager) _titleBarStyle).TrackViewState();
			((IStateManager) _gripStyleState).TrackViewState();
		}

		protected override object SaveViewState()
		{
			object[] state = new object[]
			{
				base.SaveViewState(),
				((IStateManager) _commands).SaveViewState(),
				((IStateManager) _titleBarStyle).SaveViewState(),
				((IStateManager) _gripStyleState).SaveViewState()
			};

			foreach (object part in state)
			{
				if (part != null)
				{
					return state;
				}
			}

			return null;
		}

		protected override void LoadViewState(object savedState)
		{
			if (savedState == null)
			{
				return;
			}

			object[] state = (object[]) savedState;

			base.LoadViewState(state[0]);
			((IStateManager) _commands).LoadViewState(state[1]);
			((IStateManager) _titleBarStyle).LoadViewState(state[2]);
			((IStateManager) _gripStyleState).LoadViewState(state[3]);
		}

		#endregion

		#region Rendering

		protected override void Render(HtmlTextWriter writer)
		{
			// The declared place renders the object only while it floats there; otherwise its
			// zone or the manager renders it where the layout puts it.
			if (_placing || ((DockingZone == null) && !Floats))
			{
				base.Render(writer);
			}
		}

		protected override void AddAttributesToRender(HtmlTextWriter writer)
		{
			writer.AddAttribute(HtmlTextWriterAttribute.Class, "RadDockableObject");
			writer.AddAttribute(HtmlTextWriterAttribute.Cellspacing, "0");
			writer.AddAttribute(HtmlTextWriterAttribute.Cellpadding, "0");

			if (Floats)
			{
				writer.AddStyleAttribute(HtmlTextWriterStyle.Position, "absolute");
				writer.AddStyleAttribute(HtmlTextWriterStyle.Left, Left + "px");
				writer.AddStyleAttribute(HtmlTextWriterStyle.Top, Top + "px");
			}

			base.AddAttributesToRender(writer);
		}

		protected override void RenderContents(HtmlTextWriter writer)
		{
			RadDockableObjectGrips grips = Grips;
			int columns = 1 + (((grips & RadDockableObjectGrips.Left) != 0) ? 1 : 0) + (((grips & RadDockableObjectGrips.Right) != 0) ? 1 : 0);

			if ((grips & RadDockableObjectGrips.Top) != 0)
			{
				RenderGripRow(writer, RadDockableObjectGrips.Top, columns);
			}

			writer.RenderBeginTag(HtmlTextWriterTag.Tr);

			if ((grips & RadDockableObjectGrips.Left) != 0)
			{
				RenderGrip(writer, RadDockableObjectGrips.Left, 1);
			}

			writer.AddAttribute(HtmlTextWriterAttribute.Class, "RadDockBody");
			writer.RenderBeginTag(HtmlTextWriterTag.Td);

			if (!IsDockingDisabled || ShowTitleBarWhenDisabled)
			{
				RenderTitleBar(writer);
			}

			writer.AddAttribute(HtmlTextWriterAttribute.Class, "RadDockContent");
			writer.RenderBeginTag(HtmlTextWriterTag.Div);
			base.RenderContents(writer);
			writer.RenderEndTag();

			writer.RenderEndTag();

			if ((grips & RadDockableObjectGrips.Right) != 0)
			{
				RenderGrip(writer, RadDockableObjectGrips.Right, 1);
			}

			writer.RenderEndTag();

			if ((grips & RadDockableObjectGrips.Bottom) != 0)
			{
				RenderGripRow(writer, RadDockableObjectGrips.Bottom, columns);
			}
		}

		private void RenderGripRow(HtmlTextWriter writer, RadDockableObjectGrips side, int columns)
		{
			writer.RenderBeginTag(HtmlTextWriterTag.Tr);
			RenderGrip(writer, side, columns);
			writer.RenderEndTag();
		}

		private void RenderGrip(HtmlTextWriter writer, RadDockableObjectGrips side, int columns)
		{
			RadDockableObjectGrip grip = new RadDockableObjectGrip();

			grip.CssClass = "RadDockGrip RadDockGrip" + side;
			grip.ApplyStyle(_gripStyle);

			if (columns > 1)
			{
				grip.ColumnSpan = columns;
			}

			grip.RenderControl(writer);
		}

		private void RenderTitleBar(HtmlTextWriter writer)
		{
			writer.AddAttribute(HtmlTextWriterAttribute.Id, ClientID + "_TitleBar");

			if (_titleBarStyle.CssClass.Length == 0)
			{
				writer.AddAttribute(HtmlTextWriterAttribute.Class, "RadDockTitleBar");
			}

			_titleBarStyle.AddAttributesToRender(writer);
			writer.RenderBeginTag(HtmlTextWriterTag.Table);
			writer.RenderBeginTag(HtmlTextWriterTag.Tr);

			writer.AddAttribute(HtmlTextWriterAttribute.Class, "RadDockTitle");
			writer.RenderBeginTag(HtmlTextWriterTag.Td);
			writer.Write(HttpUtility.HtmlEncode(Text));
			writer.RenderEndTag();

			foreach (RadDockableObjectCommand command in _commands)
			{
				writer.AddAttribute(HtmlTextWriterAttribute.Class, "RadDockCommand");
				writer.RenderBeginTag(HtmlTextWriterTag.Td);
				writer.AddAttribute(HtmlTextWriterAttribute.Type, "button");
				writer.AddAttribute(HtmlTextWriterAttribute.Value, command.Name);
				writer.AddAttribute(HtmlTextWriterAttribute.Onclick, Page.ClientScript.GetPostBackEventReference(this, command.Name));
				writer.RenderBeginTag(HtmlTextWriterTag.Input);
				writer.RenderEndTag();
				writer.RenderEndTag();
			}

			writer.RenderEndTag();
			writer.RenderEndTag();
		}

		#endregion

		#region IPostBackEventHandler Members

		void IPostBackEventHandler.RaisePostBackEvent(string eventArgument)
		{
			RadDockableObjectCommand command = _commands.GetByName(eventArgument);

			if (command != null)
			{
				OnCommand(new RadDockableObjectCommandEventArgs(command));
			}
		}

		#endregion
	}
}
