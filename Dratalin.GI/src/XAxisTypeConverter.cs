/*
 * Lets a design-time property grid expand an XAxis and list its properties in the order given by
 * GetNames. It builds a new XAxis from edited values and describes an existing one as a call to
 * its 19-argument constructor through an InstanceDescriptor, so designer code can recreate it.
 * CreateInstance and ConvertTo both depend on that constructor's parameter order and on property
 * names matching the keys used here.
 */
using System;
using System.ComponentModel;
using System.ComponentModel.Design.Serialization;
using System.Reflection;
using System.Drawing;
using System.Collections;
using System.Globalization;

namespace Dratalin.GI
{

	#region XAxisTypeConverter class

	public class XAxisTypeConverter : TypeConverter 
	{
		/// <summary>
		/// When true, GetCreateInstanceSupported returns false, so CreateInstance is not offered
		/// for rebuilding the axis.
		/// </summary>
		private bool m_isCustom;
		public XAxisTypeConverter() 
		{ 
			m_isCustom = false;
		}

		public bool IsCustomPropertyPage
		{
			get
			{
				return m_isCustom;
			}
			set 
			{ 
				m_isCustom = value;
			}
		}

		public override bool  GetPropertiesSupported(ITypeDescriptorContext context)
		{
			return true;
		}

		/// <summary>
		/// Each name from GetNames is found by linear search among the descriptors and placed in
		/// that order; descriptors whose names are not in the list are not placed.
		/// </summary>
		public override PropertyDescriptorCollection GetProperties(ITypeDescriptorContext context, object value, Attribute[] attributes)
		{
			PropertyDescriptorCollection pdc = TypeDescriptor.GetProperties(value, attributes);
			int count = pdc.Count;
			PropertyDescriptor[] props = new PropertyDescriptor[count];

			// put the properties in the correct order
			string[] strs = ((XAxis)value).GetNames();
			int cnt = 0;
			foreach(string stname in strs)
			{
				for (int i = 0; i < count; i++)
				{
					PropertyDescriptor pd = pdc[i];
					if (pd.Name == stname)
					{
						props[cnt++] = pd;
						break;
					}
				}
			}
			
			PropertyDescriptorCollection retProps = new PropertyDescriptorCollection(props);

			return retProps;
		}

		public override bool GetCreateInstanceSupported(ITypeDescriptorContext context)
		{
			if (!m_isCustom)
			{
				return true;
			}
			else
			{
				return false;
			}
		}

		/// <summary>
		/// Reads each value by property name and casts it to the matching constructor parameter
		/// type; the final argument comes from the CenterLabels entry.
		/// </summary>
		public override Object CreateInstance(ITypeDescriptorContext context, IDictionary propertyValues)
		{
			object xaxis = new XAxis	((double)propertyValues["MinValue"], 
				(double)propertyValues["MaxValue"],
				(DateTime)propertyValues["MinDateValue"], 
				(DateTime)propertyValues["MaxDateValue"], 
				(int)propertyValues["MajorTickCount"], 
				(int)propertyValues["MinorTickCount"],
				(Color)propertyValues["MajorTickColor"],
				(Color)propertyValues["MinorTickColor"],
				(Color)propertyValues["TickLabelColor"],
				(Color)propertyValues["LabelColor"],
				(Font)propertyValues["LabelFont"],
				(Font)propertyValues["TickLabelFont"],
				(int)propertyValues["LabelPrecision"],
				(string)propertyValues["Label"],
				(string)propertyValues["DateTimeFormat"],
				(LabelFormat)propertyValues["LabelFormat"],				
				(AxisType)propertyValues["AxisType"],
				(bool)propertyValues["Visible"],
				(bool)propertyValues["CenterLabels"]);			
			return xaxis;
		}

		public override bool CanConvertTo(ITypeDescriptorContext context, Type destinationType) 
		{
			if (destinationType ==  typeof(InstanceDescriptor)) 
			{
				return true;
			}
			return base.CanConvertTo(context, destinationType);
		}

		public override object ConvertTo(ITypeDescriptorContext context, CultureInfo cInfo, object value, Type destinationType) 
		{
			if (destinationType ==  typeof(InstanceDescriptor)) 
			{
				// These types must match an XAxis constructor exactly and in order, or
				// GetConstructor returns null.
				Type[] types = new Type[19];
				types[0]  = typeof(double);
				types[1]  = typeof(double);
				types[2]  = typeof(System.DateTime);
				types[3]  = typeof(System.DateTime);
				types[4]  = typeof(int);
				types[5]  = typeof(int);
				types[6] = typeof(System.Drawing.Color);
				types[7] = typeof(System.Drawing.Color);
				types[8] = typeof(System.Drawing.Color);
				types[9] = typeof(System.Drawing.Color);
				types[10] = typeof(System.Drawing.Font);
				types[11] = typeof(System.Drawing.Font);
				types[12] = typeof(int);
				types[13] = typeof(string);
				types[14] = typeof(string);
				types[15] = typeof(LabelFormat);
				types[16] = typeof(AxisType);
				types[17] = typeof(bool);
				types[18] = typeof(bool);

				ConstructorInfo ci = typeof(XAxis).GetConstructor(types);

				XAxis temp = value as XAxis;

				object[] oargs = new object[19];
				// In DateTime format MinValue and MaxValue read tick counts through GetMin and
				// GetMax, and the date getters clamp early dates, so those values are what gets
				// written out.
				oargs[0] = temp.MinValue;
				oargs[1] = temp.MaxValue;
				oargs[2] = temp.MinDateValue;
				oargs[3] = temp.MaxDateValue;
				oargs[4] = temp.MajorTickCount;
				oargs[5] = temp.MinorTickCount;
				oargs[6] = temp.MajorTickColor;
				oargs[7] = temp.MinorTickColor;
				oargs[8] = temp.TickLabelColor;
				oargs[9] = temp.LabelColor;
				oargs[10] = temp.LabelFont;
				oargs[11] = temp.TickLabelFont;
				oargs[12] = temp.LabelPrecision;
				oargs[13] = temp.Label;
				oargs[14] = temp.DateTimeFormat;
				oargs[15] = temp.LabelFormat;
				oargs[16] = temp.AxisType;
				oargs[17] = temp.Visible;
				oargs[18] = temp.CenterLabels;
				return new InstanceDescriptor(ci, oargs);
			}
			return base.ConvertTo(context, cInfo, value, destinationType);
		}
	}

	#endregion
}
