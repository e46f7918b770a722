/*
 * Orders a YAxis's properties in a property grid by GetNames, rebuilds a YAxis from edited values,
 * and describes one as a constructor call through an InstanceDescriptor for designer
 * serialization. Unlike the XAxis converter, it always allows CreateInstance. Its last constructor
 * argument is an AxisPlacement, taken from the property being edited when rebuilding and from
 * Placement when serializing.
 */
using System;
using System.ComponentModel;
using System.ComponentModel.Design.Serialization;
using System.Reflection;
using System.Collections;
using System.Globalization;
using System.Drawing;

namespace Dratalin.GI
{

	#region YAxisTypeConverter class

	public class YAxisTypeConverter : TypeConverter
	{


		public override bool GetPropertiesSupported(ITypeDescriptorContext context)
		{
			return true;
		}



		/// <summary>
		/// Descriptors are arranged in GetNames order, each located by scanning the full
		/// collection; names missing from the list leave their descriptors out.
		/// </summary>
		public override PropertyDescriptorCollection GetProperties(ITypeDescriptorContext context, object value, Attribute[] attributes)
		{
			PropertyDescriptorCollection pdc = TypeDescriptor.GetProperties(value, attributes);
			int count = pdc.Count;
			PropertyDescriptor[] props = new PropertyDescriptor[count];

			// put the properties in the correct order
			string[] strs = ((YAxis)value).GetNames();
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
			return true;
		}



		public override Object CreateInstance(ITypeDescriptorContext context, IDictionary propertyValues)
		{
			// The placement comes from the name of the property being edited: YRightAxis gives
			// Right, and any other name gives Left.
			AxisPlacement place;
			if (context.PropertyDescriptor.Name == "YRightAxis")
			{
				place = AxisPlacement.Right;
			}
			else
			{
				place = AxisPlacement.Left;
			}
			try
			{
				object yaxis = new YAxis	((double)propertyValues["MinValue"], 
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
					place);
				return yaxis;
			}
			catch (Exception e)
			{
				// Any failure, such as a missing key or a value of the wrong type in
				// propertyValues, returns null instead of an axis.
				string s = e.Message;
				return null;
			}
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
				// These types must match a YAxis constructor exactly and in order, ending with
				// AxisPlacement, or GetConstructor returns null.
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
				types[18] = typeof(AxisPlacement);

				ConstructorInfo ci = typeof(YAxis).GetConstructor(types);

				YAxis temp = value as YAxis;

				object[] oargs = new object[19];
				// In DateTime format MinValue and MaxValue return tick counts via GetMin and
				// GetMax, and the date getters clamp early dates before they are written out.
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
				oargs[18] = temp.Placement;
				return new InstanceDescriptor(ci, oargs);
			}
			return base.ConvertTo(context, cInfo, value, destinationType);
		}
	}
	#endregion
}
