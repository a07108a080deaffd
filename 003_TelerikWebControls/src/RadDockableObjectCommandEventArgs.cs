using System;

namespace Telerik.WebControls
{
	/// <summary>
	/// Data of a dockable object's Command event: the command whose button was pressed.
	/// </summary>
	public class RadDockableObjectCommandEventArgs : EventArgs
	{
		private RadDockableObjectCommand _command;

		public RadDockableObjectCommandEventArgs(RadDockableObjectCommand command)
		{
			_command = command;
		}

		public RadDockableObjectCommand Command
		{
			get { return _command; }
		}
	}
}
