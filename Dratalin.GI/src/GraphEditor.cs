using System.ComponentModel;


namespace Dratalin.GI
{
    /// <summary>
	/// This class makes the Graph editable
	/// </summary>
    public class GraphEditor: ComponentEditor
    {
		#region Constructors

		/// <summary>
		/// Constructs a new Editor
		/// </summary>
        public GraphEditor()
		{}

		/// <summary>
		/// Shows the property dialog for a graph control
		/// </summary>
		/// <param name="comp">The component to edit</param>
		public override bool EditComponent(ITypeDescriptorContext context, object comp)
		{
			if (comp is Graph)
			{
				GraphPpg pg = new GraphPpg();
				Graph md = comp as Graph;
				pg.Graph = md;
				pg.ShowDialog();
				return true;
			}

            return false;
		}

		#endregion

    }
}
