using System.Drawing;
using System.ComponentModel;

namespace Dratalin.GI
{
	/// <summary>
	/// This implements the graph control that inherits everything from CyvaLio.
	/// </summary>
	[ToolboxBitmap(typeof(Graph)),Editor(typeof(GraphEditor),typeof(System.ComponentModel.ComponentEditor)),ToolboxItem(true)]
	public class Graph : CyvaLio
	{
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

		public Graph()
		{
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// Owned components are released only on an explicit Dispose; base.Dispose always runs.
			if( disposing && components != null )
			{
				components.Dispose();
			}
			base.Dispose( disposing );
		}

	}
}
