using System;
using System.Collections;
using System.Collections.Specialized;
using System.ComponentModel;
using System.Globalization;
using System.Text;
using System.Web;
using System.Web.UI;

[assembly: WebResource("Telerik.WebControls.RadDock.js", "text/javascript")]

namespace Telerik.WebControls
{
	/// <summary>
	/// Holds a page's docking settings and the layout of its dockable objects: the zone and
	/// place of each docked object, the position of each floating one. The layout is kept as
	/// data; the control tree stays as declared, so no object's view state or posted values
	/// reach another, and every zone renders the objects placed in it.
	/// </summary>
	public class RadDockingManager : Control, IPostBackDataHandler
	{
		private const string ScriptName = "Telerik.WebControls.RadDock.js";

		/// <summary>
		/// Rules that the layout itself needs, whatever the skin.
		/// </summary>
		private const string LayoutStyles =
			".RadDockZone{min-height:40px;min-width:40px}" +
			".RadDockZoneHorizontal{white-space:nowrap}" +
			".RadDockZoneHorizontal>.RadDockableObject{display:inline-table;vertical-align:top;white-space:normal}" +
			".RadDockZoneExpand.RadDockZoneVertical>.RadDockableObject{width:100%;margin-left:0;margin-right:0}" +
			".RadDockZoneExpand.RadDockZoneHorizontal>.RadDockableObject{height:100%;margin-top:0;margin-bottom:0}" +
			".RadDockBody>table:first-child{width:100%}" +
			".RadDockGrip,.RadDockTitle{cursor:move}";

		/// <summary>
		/// The layout last loaded or posted; null leaves every object where the markup has it.
		/// </summary>
		private string _state;

		/// <summary>
		/// The page's objects in layout order, and its zones, as the last layout found them.
		/// </summary>
		private ArrayList _objects = new ArrayList();
		private ArrayList _zones = new ArrayList();

		[DefaultValue(true)]
		[Description("Gets or sets whether objects can be dragged on this page.")]
		public bool DockEnabled
		{
			get { return GetValue(ViewState, "DockEnabled", true); }
			set { ViewState["DockEnabled"] = value; }
		}

		[DefaultValue(true)]
		[Description("Gets or sets whether a dropped object glides to its place.")]
		public bool EffectsEnabled
		{
			get { return GetValue(ViewState, "EffectsEnabled", true); }
			set { ViewState["EffectsEnabled"] = value; }
		}

		[DefaultValue(50)]
		[Description("Gets or sets the milliseconds between two steps of an effect.")]
		public int EffectsUpdateRate
		{
			get { return GetValue(ViewState, "EffectsUpdateRate", 50); }
			set { ViewState["EffectsUpdateRate"] = value; }
		}

		[DefaultValue(0.3f)]
		[Description("Gets or sets the seconds an effect lasts.")]
		public float EffectsDuration
		{
			get { return GetValue(ViewState, "EffectsDuration", 0.3f); }
			set { ViewState["EffectsDuration"] = value; }
		}

		[DefaultValue(true)]
		[Description("Gets or sets whether the object itself moves while dragged, rather than its outline.")]
		public bool ShowContentWhileDragging
		{
			get { return GetValue(ViewState, "ShowContentWhileDragging", true); }
			set { ViewState["ShowContentWhileDragging"] = value; }
		}

		[DefaultValue(true)]
		[Description("Gets or sets whether a tooltip tells where a dragged object would land.")]
		public bool ShowToolTipWhileDragging
		{
			get { return GetValue(ViewState, "ShowToolTipWhileDragging", true); }
			set { ViewState["ShowToolTipWhileDragging"] = value; }
		}

		[DefaultValue("Default")]
		[Description("Gets or sets the skin: the name of a folder under SkinsPath.")]
		public string Skin
		{
			get { return GetValue(ViewState, "Skin", "Default"); }
			set { ViewState["Skin"] = value; }
		}

		[DefaultValue("~/RadControls/Dock/Skins")]
		[Description("Gets or sets the folder that holds one folder per skin.")]
		public string SkinsPath
		{
			get { return GetValue(ViewState, "SkinsPath", "~/RadControls/Dock/Skins"); }
			set { ViewState["SkinsPath"] = value; }
		}

		/// <summary>
		/// Returns the current layout as one string, which <see cref="LoadState"/> applies.
		/// </summary>
		public string SaveState()
		{
			ApplyLayout();

			return WriteLayout();
		}

		/// <summary>
		/// The layout as the last <see cref="ApplyLayout"/> placed the objects.
		/// </summary>
		private string WriteLayout()
		{
			StringBuilder state = new StringBuilder();

			foreach (RadDockableObject dockableObject in _objects)
			{
				string place;

				if (dockableObject.DockingZone != null)
				{
					place = dockableObject.DockingZone.ClientID;
				}
				else if (dockableObject.Floats)
				{
					place = string.Format(CultureInfo.InvariantCulture, "@{0},{1}", dockableObject.Left, dockableObject.Top);
				}
				else
				{
					// Floating where the markup has it, which is also where a layout without
					// this object leaves it.
					continue;
				}

				if (state.Length > 0)
				{
					state.Append(';');
				}

				state.Append(dockableObject.ClientID).Append('=').Append(place);
			}

			return state.ToString();
		}

		/// <summary>
		/// Applies a layout that <see cref="SaveState"/> returned or the client wrote:
		/// "object=zone" or "object=@left,top" entries, separated by ';', in order of place.
		/// Objects that it does not name keep their place in the markup.
		/// </summary>
		public void LoadState(string state)
		{
			_state = state;
		}

		internal static RadDockingManager GetCurrent(Page page)
		{
			return (page == null) ? null : (RadDockingManager) page.Items[typeof(RadDockingManager)];
		}

		/// <summary>
		/// Renders the objects that the layout docks in the given zone, in their order.
		/// </summary>
		internal void RenderDocked(HtmlTextWriter writer, RadDockingZone zone)
		{
			foreach (RadDockableObject dockableObject in _objects)
			{
				if (dockableObject.DockingZone == zone)
				{
					dockableObject.RenderPlaced(writer);
				}
			}
		}

		protected override void OnInit(EventArgs e)
		{
			base.OnInit(e);

			Page.Items[typeof(RadDockingManager)] = this;
		}

		protected override void OnPreRender(EventArgs e)
		{
			base.OnPreRender(e);

			ApplyLayout();

			Page.ClientScript.RegisterClientScriptResource(typeof(RadDockingManager), ScriptName);
			Page.ClientScript.RegisterStartupScript(typeof(RadDockingManager), ClientID, "RadDock.init(" + GetClientSettings() + ");", true);
		}

		protected override void Render(HtmlTextWriter writer)
		{
			writer.AddAttribute(HtmlTextWriterAttribute.Rel, "stylesheet");
			writer.AddAttribute(HtmlTextWriterAttribute.Type, "text/css");
			writer.AddAttribute(HtmlTextWriterAttribute.Href, ResolveUrl(SkinsPath + "/" + Skin + "/Styles.css"));
			writer.RenderBeginTag(HtmlTextWriterTag.Link);
			writer.RenderEndTag();

			writer.AddAttribute(HtmlTextWriterAttribute.Type, "text/css");
			writer.RenderBeginTag(HtmlTextWriterTag.Style);
			writer.Write(LayoutStyles);
			writer.RenderEndTag();

			writer.AddAttribute(HtmlTextWriterAttribute.Type, "hidden");
			writer.AddAttribute(HtmlTextWriterAttribute.Id, ClientID);
			writer.AddAttribute(HtmlTextWriterAttribute.Name, UniqueID);
			writer.AddAttribute(HtmlTextWriterAttribute.Value, WriteLayout());
			writer.RenderBeginTag(HtmlTextWriterTag.Input);
			writer.RenderEndTag();

			foreach (RadDockableObject dockableObject in _objects)
			{
				if (dockableObject.Floats)
				{
					dockableObject.RenderPlaced(writer);
				}
			}
		}

		/// <summary>
		/// Places every object of the page: first where the markup has it (in the zone that
		/// holds it, or floating), then as the loaded or posted layout says.
		/// </summary>
		private void ApplyLayout()
		{
			ArrayList declared = new ArrayList();
			Hashtable byClientId = new Hashtable();

			_zones.Clear();
			Collect(Page, declared, byClientId);

			foreach (RadDockableObject dockableObject in declared)
			{
				Control parent = dockableObject.Parent;

				while ((parent != null) && !(parent is RadDockingZone))
				{
					parent = parent.Parent;
				}

				dockableObject.DockingZone = (RadDockingZone) parent;
				dockableObject.Floats = false;
			}

			_objects.Clear();

			string[] entries = (_state == null) ? new string[0] : _state.Split(';');

			foreach (string entry in entries)
			{
				string[] parts = entry.Split('=');
				RadDockableObject dockableObject = (parts.Length == 2) ? byClientId[parts[0]] as RadDockableObject : null;

				if ((dockableObject == null) || _objects.Contains(dockableObject))
				{
					continue;
				}

				if (parts[1].StartsWith("@"))
				{
					string[] position = parts[1].Substring(1).Split(',');
					int left;
					int top;

					if ((position.Length != 2) ||
						!int.TryParse(position[0], NumberStyles.Integer, CultureInfo.InvariantCulture, out left) ||
						!int.TryParse(position[1], NumberStyles.Integer, CultureInfo.InvariantCulture, out top))
					{
						continue;
					}

					dockableObject.DockingZone = null;
					dockableObject.Floats = true;
					dockableObject.Left = left;
					dockableObject.Top = top;
				}
				else
				{
					RadDockingZone zone = byClientId[parts[1]] as RadDockingZone;

					if (zone == null)
					{
						continue;
					}

					dockableObject.DockingZone = zone;
				}

				_objects.Add(dockableObject);
			}

			foreach (RadDockableObject dockableObject in declared)
			{
				if (!_objects.Contains(dockableObject))
				{
					_objects.Add(dockableObject);
				}
			}
		}

		private void Collect(Control control, ArrayList objects, Hashtable byClientId)
		{
			foreach (Control child in control.Controls)
			{
				if (child is RadDockableObject)
				{
					objects.Add(child);
					byClientId[child.ClientID] = child;
				}
				else if (child is RadDockingZone)
				{
					_zones.Add(child);
					byClientId[child.ClientID] = child;
				}

				Collect(child, objects, byClientId);
			}
		}

		/// <summary>
		/// The settings and the data that the client script reads, as a script object.
		/// </summary>
		private string GetClientSettings()
		{
			StringBuilder settings = new StringBuilder();

			settings.AppendFormat(CultureInfo.InvariantCulture,
				"{{field:{0},enabled:{1},effects:{2},rate:{3},duration:{4},content:{5},tooltip:{6},zones:[",
				Quote(ClientID), Bool(DockEnabled), Bool(EffectsEnabled), EffectsUpdateRate, EffectsDuration,
				Bool(ShowContentWhileDragging), Bool(ShowToolTipWhileDragging));

			for (int i = 0; i < _zones.Count; i++)
			{
				RadDockingZone zone = (RadDockingZone) _zones[i];

				settings.AppendFormat("{0}{{id:{1},name:{2},enabled:{3},horizontal:{4}}}", (i > 0) ? "," : "",
					Quote(zone.ClientID), Quote(zone.ID), Bool(zone.DockEnabled), Bool(zone.Type == RadDockingZoneType.Horizontal));
			}

			settings.Append("],objects:[");

			for (int i = 0; i < _objects.Count; i++)
			{
				RadDockableObject dockableObject = (RadDockableObject) _objects[i];
				StringBuilder allowed = new StringBuilder();

				foreach (string zoneId in dockableObject.AllowedZones)
				{
					allowed.Append((allowed.Length > 0) ? "," : "").Append(Quote(FindZoneClientId(zoneId.Trim())));
				}

				settings.AppendFormat("{0}{{id:{1},text:{2},mode:{3},allowed:[{4}]}}", (i > 0) ? "," : "",
					Quote(dockableObject.ClientID), Quote(dockableObject.Text), (int) dockableObject.DockingMode, allowed);
			}

			return settings.Append("]}").ToString();
		}

		private string FindZoneClientId(string zoneId)
		{
			foreach (RadDockingZone zone in _zones)
			{
				if (zone.ID == zoneId)
				{
					return zone.ClientID;
				}
			}

			return zoneId;
		}

		private static string Quote(string value)
		{
			return HttpUtility.JavaScriptStringEncode(value, true);
		}

		private static string Bool(bool value)
		{
			return value ? "true" : "false";
		}

		/// <summary>
		/// Reads a property kept in view state, or its default while it is unset.
		/// </summary>
		internal static T GetValue<T>(StateBag viewState, string name, T defaultValue)
		{
			object value = viewState[name];

			return (value == null) ? defaultValue : (T) value;
		}

		#region IPostBackDataHandler Members

		bool IPostBackDataHandler.LoadPostData(string postDataKey, NameValueCollection postCollection)
		{
			// The layout that the client wrote after its last drop; it applies before Load.
			LoadState(postCollection[postDataKey]);

			return false;
		}

		void IPostBackDataHandler.RaisePostDataChangedEvent()
		{
		}

		#endregion
	}
}
