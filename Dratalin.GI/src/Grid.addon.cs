/*
 * Grid holds the on/off flags and the colour of a plot grid. Every public setter stores its value
 * and then calls NotifyControl, and GridTypeConverter decides how a Grid appears in a property
 * grid and in designer code.
 */
using System.Drawing;
using System.ComponentModel;

namespace Dratalin.GI
{
	[TypeConverterAttribute(typeof(GridTypeConverter))]
	public class Grid : ViComponent
	{
		/// <summary>
		/// The overall switch, kept out of the property grid by the BrowsableAttribute on Visible.
		/// </summary>
		private bool	m_bVisible;
		private bool	m_bVerticalVisible;
		private bool	m_bHorizontalVisible;
		private Color	m_color;

		public Grid()
		{	// Set the default values
			m_bVisible	= false;
			m_bHorizontalVisible	= false;
			m_bVerticalVisible	= false;
			m_color		= Color.Gray;
		}
		
		/// <summary>
		/// Sets the overall flag and both direction flags to the same value; for example, (true,
		/// Color.Blue) shows both sets of lines in blue.
		/// </summary>
		public Grid(bool visible, Color color)
		{	// Create a Grid based on what the client wants
			m_bVisible	= visible;
			m_bHorizontalVisible	= visible;
			m_bVerticalVisible	= visible;
			m_color		= color;
		}

		/// <summary>
		/// Used by GridTypeConverter. It always sets Visible to true, so visibility then rests on
		/// the two direction flags.
		/// </summary>
		public Grid(bool horizontalVisible, bool verticalVisible, Color color)
		{	// Create a Grid based on what the client wants
			m_bVisible	= true;
			m_bHorizontalVisible	= horizontalVisible;
			m_bVerticalVisible	= verticalVisible;
			m_color		= color;
		}

		
		[BrowsableAttribute(false)]
		[Description("Determines whether the grid is visible or hidden")]
		public bool Visible
		{
			get 
			{
				return m_bVisible;
			}
			set 
			{
				m_bVisible = value;
				NotifyControl();
			}
		}

		[Description("Determines whether the horizontal grid is visible or hidden")]
		public bool HorizontalVisible
		{
			get 
			{
				return m_bHorizontalVisible;
			}
			set 
			{
				m_bHorizontalVisible = value;
				NotifyControl();
			}
		}

		
		[Description("Determines whether the vertical grid is visible or hidden")]
		public bool VerticalVisible
		{
			get 
			{
				return m_bVerticalVisible;
			}
			set 
			{
				m_bVerticalVisible = value;
				NotifyControl();
			}
		}

		[Description("The color of the grid")]
		public Color Color
		{
			get 
			{
				return m_color;
			}
			set 
			{
				m_color = value;
				NotifyControl();
			}
		}
	}
}
