using System;
using System.ComponentModel;
using System.Reflection;
using System.ComponentModel.Design.Serialization;
using System.Collections;
using System.Drawing;

namespace Dratalin.GI
{
	/// <summary>
	/// This class implements a type converter to allow for serialization of the contained
	/// parameters that are stored.
	/// </summary>

	public class TitleConverter : TypeConverter
	{
		#region Methods
		// Returns whether this object supports properties, using the specified context.
		public override bool GetPropertiesSupported(ITypeDescriptorContext context) 
		{ 
			return true; 
		} 

		/// <summary>
		/// Lists only Visible, Text, Color and Font, in that order. Any other property of Title is
		/// left out of the grid.
		/// </summary>
		public override PropertyDescriptorCollection GetProperties(ITypeDescriptorContext context, object value, Attribute[] attributes) 
		{ 
			// collect the properties in a fixed order
			PropertyDescriptorCollection pdc = TypeDescriptor.GetProperties(value, attributes); 
			int cnt = pdc.Count; 
			PropertyDescriptor[] ordepdc = new PropertyDescriptor[cnt]; 
			string[] pplist = {"Visible","Text","Color","Font"}; 
			int j = 0; 

			foreach (string pp in pplist) 
			{ 
				for (int i=0;i<cnt;i++) 
				{ 
					PropertyDescriptor pd = (PropertyDescriptor)pdc[i]; 
					if (pd.Name == pp) 
					{ 
						ordepdc[j++]=pd; 
						break; 
					} 
				} 
			} 

			PropertyDescriptorCollection ordered = new PropertyDescriptorCollection(ordepdc); 

			return ordered; 

		} 

		// Returns whether changing a value on the specified object requires that
		// CreateInstance be called to create a new value, using the specified context.
		public override bool GetCreateInstanceSupported(ITypeDescriptorContext context) 
		{ 
			return true; 
		} 

		// Recreates an Object given a set of property values
		public override Object CreateInstance(ITypeDescriptorContext context, IDictionary propertyValues) 
		{ 
			// The argument order must match the Title(bool, string, Font, Color) constructor.
			Object obj = new Title((bool)propertyValues["Visible"],
				(string)propertyValues["Text"],
				(Font)propertyValues["Font"],
				(Color)propertyValues["Color"]);

			return obj; 
		} 


		// Returns whether this converter can convert the object to the specified type,
		// using the specified context.
		public override bool CanConvertTo(ITypeDescriptorContext context, Type destinationType) 
		{ 
			if (destinationType == typeof(InstanceDescriptor)) 
			{ 
				return true; 
			} 
			return base.CanConvertTo(context, destinationType); 
		} 

		// Converts the given object to another type. The most common types to convert
		// are to and from a string object. The default implementation will make a call
		// to ToString on the object if the object is valid and if the destination
		// type is string. If this cannot convert to the desitnation type, this will
		// throw a NotSupportedException.
		public override Object ConvertTo(ITypeDescriptorContext context,
			System.Globalization.CultureInfo cInfo,
			Object value, Type destinationType) 
		{ 
			if (destinationType == typeof(InstanceDescriptor)) 
			{ 
				// Describe the constructor used to create the serialization code.
				Type[] types = new Type[] 
				{ typeof(bool),
					typeof(string),
					typeof(Font),
					typeof(Color)}; 

				ConstructorInfo ctorInfo = typeof(Title).GetConstructor(types); 

				// The value is assumed to be a Title whenever an InstanceDescriptor is requested.
				Title tle = value as Title; 

				object[] args = new object[] { tle.Visible, tle.Text,tle.Font,tle.Color}; 
				return new InstanceDescriptor(ctorInfo,args); 
            
			} 
			return base.ConvertTo(context, cInfo, value, destinationType); 
		} 
		
		#endregion
	}


	/// <summary>
	/// This class implements a plot title.
	/// </summary>
	[TypeConverter(typeof(TitleConverter))]
	public class Title : ViComponent
	{
		#region Member Variables

		// Internal implementation
		protected bool		m_bVisible	= true;
		protected Color		m_color		= System.Drawing.Color.Black;
		protected Font		m_font		= new Font("Arial",8);
		protected string	m_text		= "";
		
		#endregion

		#region Constructors
		
		public Title()
		{}

		public Title(bool visible, string text, Font font, Color color)
		{
			m_bVisible = visible; m_text = text; m_font = font;m_color = color;
		}


		#endregion


		#region Properties

		[Description("The text to be displayed. The default is \"\"")]
		public string Text
		{
			get{return m_text;} 
			set{m_text = value;NotifyControl();}
		}

		[Description("Determines whether the text is visible or hidden")]
		public bool Visible
		{
			get{return m_bVisible;}
			set{m_bVisible = value;NotifyControl();}
		}

		[Description("The text color")]
		public Color Color
		{
			get{return m_color;}
			set{m_color = value;NotifyControl();}
		}
		
		[Description("The text font")]
		public Font Font
		{
			get{return m_font;}
			set{m_font = value;NotifyControl();}
		}
        
		#endregion

		#region Methods
		/// <summary>
		/// Draws the text centred across rc at its top, then shrinks rc from the top so the next
		/// element goes below. For example, with rc.Width 200 and text 80 wide, startX is rc.X +
		/// 60. A height of 13.6 moves rc down by 13. When hidden or empty, rc is left unchanged.
		/// </summary>
		internal virtual void Draw(Graphics g, ref System.Drawing.Rectangle rc)
		{
			if(m_bVisible && m_text != string.Empty)
			{
				SolidBrush brush = new SolidBrush(m_color);
				SizeF size = g.MeasureString(m_text,m_font);
				float startX = rc.X + (rc.Width - size.Width)/2;
				g.DrawString(m_text, m_font, brush, startX, rc.Y);
				brush.Dispose();
				// The height is truncated to an int, so fractional pixels are dropped.
				rc.Y += (int) size.Height;
				rc.Height -= (int) size.Height;
			}

		}
		#endregion
	}
}
