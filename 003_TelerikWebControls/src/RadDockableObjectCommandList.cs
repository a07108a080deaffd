/*
 * Keeps an ordered list of RadDockableObjectCommand items and carries them through ASP.NET view
 * state. While tracking, a change in the list's shape (insert, remove, clear) sets _saveAll.
 * SaveViewState then writes every command's state in order as an ArrayList. Otherwise it writes
 * only the commands that report changes, as a Pair of index and state lists, or null.
 * LoadViewState accepts either form: an ArrayList appends new commands, and a Pair patches
 * commands at existing positions and appends a new command for any other index.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Web.UI;
using System.Web.UI.WebControls;

namespace Telerik.WebControls
{
	public class RadDockableObjectCommandList : IList, IStateManager
	{
		private ArrayList _list;
		private StateBag _viewState;
		private bool _isTrackingViewState = false;

		/// <summary>
		/// Set by a shape change while tracking, or by loading a full save. Nothing here sets it
		/// back to false, so once it is set every later save writes all commands.
		/// </summary>
		private bool _saveAll = false;

		internal RadDockableObjectCommandList()
		{
			_list = new ArrayList();
		}

		public RadDockableObjectCommand this[int index]
		{
			get { return (RadDockableObjectCommand) _list[index]; }
		}

		/// <summary>
		/// Uses the name-based IndexOf, so the first command with that Name is returned, or null
		/// when none matches.
		/// </summary>
		public RadDockableObjectCommand GetByName(string commandName)
		{
			int index = IndexOf(commandName);

			if (index > -1)
			{
				return this[index];
			}

			return null;
		}

		public int Add(RadDockableObjectCommand item)
		{
			if (item == null)
			{
				throw new ArgumentNullException("item");
			}

			int i = _list.Add(item);

			// Add leaves _saveAll alone because an appended item sits at the end. LoadViewState
			// places any index at or past Count by appending, so the Pair form can still carry it.
			if (_isTrackingViewState)
			{
				((IStateManager) item).TrackViewState();

				item.SetDirty();
			}

			return i;
		}

		public void Insert(int index, RadDockableObjectCommand item)
		{
			if (item == null)
			{
				throw new ArgumentNullException("item");
			}

			_list.Insert(index, item);

			if (_isTrackingViewState)
			{
				((IStateManager) item).TrackViewState();

				// Inserting shifts the indices of later items, so a saved Pair of indices would no
				// longer match positions on load; a full save is forced instead.
				_saveAll = true;
			}
		}

		public void RemoveAt(int index)
		{
			_list.RemoveAt(index);

			if (_isTrackingViewState)
			{
				_saveAll = true;
			}
		}

		public void Remove(RadDockableObjectCommand item)
		{
			if (item == null)
			{
				throw new ArgumentNullException("item");
			}

			int index = IndexOf(item);

			if (index > -1)
			{
				RemoveAt(index);
			}
		}

		public void Clear()
		{
			_list.Clear();

			if (_isTrackingViewState)
			{
				_saveAll = true;
			}
		}

		public bool Contains(RadDockableObjectCommand item)
		{
			if (item == null)
			{
				return false;
			}

			return _list.Contains(item);
		}

		public bool Contains(string commandName)
		{
			return (IndexOf(commandName) > -1);
		}

		public int IndexOf(RadDockableObjectCommand item)
		{
			if (item == null)
			{
				throw new ArgumentNullException("item");
			}

			return _list.IndexOf(item);
		}

		/// <summary>
		/// Linear scan that compares Name with ==, skips null entries and returns the first match,
		/// or -1.
		/// </summary>
		public int IndexOf(string commandName)
		{
			RadDockableObjectCommand command = null;

			for (int i = 0; i < Count; i++)
			{
				command = this[i];

				if ((command != null) && (command.Name == commandName))
				{
					return i;
				}
			}

			return -1;
		}

		/// <summary>
		/// Created lazily with case-sensitive keys (StateBag(false)). If the list is already
		/// tracking, the bag starts tracking at once so it records changes from the start.
		/// </summary>
		protected StateBag ViewState
		{
			get
			{
				if (_viewState == null)
				{
					_viewState = new StateBag(false);

					if (_isTrackingViewState)
					{
						((IStateManager) _viewState).TrackViewState();
					}
				}

				return _viewState;
			}
		}

		#region IList Members

		bool IList.IsReadOnly
		{
			get { return false; }
		}

		object IList.this[int index]
		{
			get { return _list[index]; }
			set { _list[index] = (RadDockableObjectCommand) value; }
		}

		void IList.RemoveAt(int index)
		{
			RemoveAt(index);
		}

		void IList.Insert(int index, object value)
		{
			Insert(index, (RadDockableObjectCommand) value);
		}

		void IList.Remove(object value)
		{
			Remove((RadDockableObjectCommand) value);
		}

		/// <summary>
		/// A null value casts to null and returns false; a value that is not a command throws
		/// InvalidCastException.
		/// </summary>
		bool IList.Contains(object value)
		{
			return Contains((RadDockableObjectCommand) value);
		}

		void IList.Clear()
		{
			Clear();
		}

		int IList.IndexOf(object value)
		{
			return IndexOf((RadDockableObjectCommand) value);
		}

		int IList.Add(object value)
		{
			return Add((RadDockableObjectCommand) value);
		}

		bool IList.IsFixedSize
		{
			get { return false; }
		}

		#endregion

		#region ICollection Members

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
		public int Count
		{
			get { return _list.Count; }
		}

		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public bool IsSynchronized
		{
			get { return false; }
		}

		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public object SyncRoot
		{
			get { return null; }
		}

		public void CopyTo(Array array, int index)
		{
			_list.CopyTo(array, index);
		}

		#endregion

		#region IEnumerable Members

		public IEnumerator GetEnumerator()
		{
			return _list.GetEnumerator();
		}

		#endregion

		#region IStateManager Members

		/// <summary>
		/// Only sets the flag and tracks the bag if it already exists; existing items are not
		/// tracked here, only items added or inserted afterwards.
		/// </summary>
		void IStateManager.TrackViewState()
		{
			_isTrackingViewState = true;

			if (_viewState != null)
			{
				((IStateManager) _viewState).TrackViewState();
			}
		}

		bool IStateManager.IsTrackingViewState
		{
			get { return _isTrackingViewState; }
		}

		object IStateManager.SaveViewState()
		{
			// SetDirty is called on each command before it saves. States are stored in item order
			// so LoadViewState can rebuild the list by appending.
			if (_saveAll)
			{
				ArrayList states = new ArrayList(Count);

				RadDockableObjectCommand command = null;

				for (int i = 0; i < Count; i++)
				{
					command = this[i];
					command.SetDirty();
					states.Add(((IStateManager) command).SaveViewState());
				}

				return states;
			}

			// Example: with three commands where only the second reports a change, the result is
			// Pair([1], [state]); with no changes it is null.
			ArrayList indices = new ArrayList();
			ArrayList changes = new ArrayList();

			for (int i = 0; i < Count; i++)
			{
				object change = ((IStateManager) this[i]).SaveViewState();

				if (change != null)
				{
					indices.Add(i);
					changes.Add(change);
				}
			}

			if (indices.Count > 0)
			{
				return new Pair(indices, changes);
			}

			return null;
		}

		void IStateManager.LoadViewState(object state)
		{
			if (state == null)
			{
				return;
			}

			// Commands already in the list are kept, and the loaded ones are appended after them.
			// _saveAll is set so the next save is a full one again.
			if (state is ArrayList)
			{
				_saveAll = true;

				ArrayList states = (ArrayList) state;

				for (int i = 0; i < states.Count; i++)
				{
					RadDockableObjectCommand command = new RadDockableObjectCommand();
					Add(command);
					((IStateManager) command).LoadViewState(states[i]);
				}

				return;
			}

			if (state is Pair)
			{
				Pair states = (Pair) state;
				ArrayList indices = (ArrayList) states.First;
				ArrayList changes = (ArrayList) states.Second;

				for (int i = 0; i < indices.Count; i++)
				{
					int index = (int) indices[i];

					// An index inside the list patches that command; any other index appends a new
					// command. For example, index 3 on a two-item list becomes the item at
					// position 2.
					if ((0 <= index) && (index < Count))
					{
						((IStateManager) this[index]).LoadViewState(changes[i]);
						continue;
					}

					RadDockableObjectCommand command = new RadDockableObjectCommand();
					Add(command);
					((IStateManager) command).LoadViewState(changes[i]);
				}
			}
		}

		#endregion
	}
}
