using System.ComponentModel;
using System.Web.UI;

namespace Telerik.WebControls
{
	/// <summary>
	/// A command of a dockable object: a button in its title bar that raises the object's
	/// Command event on the server.
	/// </summary>
	public class RadDockableObjectCommand : IStateManager
	{
		private StateBag _viewState = new StateBag();

		[DefaultValue("")]
		[Description("Gets or sets the name of the command, shown on its button.")]
		public string Name
		{
			get
			{
				object name = _viewState["Name"];

				return (name == null) ? string.Empty : (string) name;
			}

			set { _viewState["Name"] = value; }
		}

		/// <summary>
		/// Marks every value as changed, so the next save returns the whole state.
		/// </summary>
		public void SetDirty()
		{
			_viewState.SetDirty(true);
		}

		#region IStateManager Members

		bool IStateManager.IsTrackingViewState
		{
			get { return ((IStateManager) _viewState).IsTrackingViewState; }
		}

		void IStateManager.TrackViewState()
		{
			((IStateManager) _viewState).TrackViewState();
		}

		object IStateManager.SaveViewState()
		{
			return ((IStateManager) _viewState).SaveViewState();
		}

		void IStateManager.LoadViewState(object state)
		{
			((IStateManager) _viewState).LoadViewState(state);
		}

		#endregion
	}
}
