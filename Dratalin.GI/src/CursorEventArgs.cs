/*
 * Event data that carries an array of values, stored exactly as passed.
 */
using System;

namespace Dratalin.GI
{
	public class CursorEventArgs: EventArgs
	{
		public object[] Values = null;

		public CursorEventArgs(object[] values)
		{
			this.Values = values;
		}
	}
}
