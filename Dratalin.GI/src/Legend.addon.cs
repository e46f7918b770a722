using System;
using System.Collections;
using System.Drawing;
using System.Reflection;
using System.ComponentModel;

namespace Dratalin.GI
{
	/// <summary>
	/// Paint Legend TypeConverter
	/// </summary>
	public class LegendTypeConverter:TypeConverter
	{
		
		//	The name says it all here, this is the flag that indicates whether
		//	or not modal properties should be supported for the Legend class.
		private bool m_isCustom;

		/// <summary>
		/// m_isCustom starts false, so CreateInstance is supported until IsCustomPropertyPage is
		/// set.
		/// </summary>
		public LegendTypeConverter()
		{
			//	Initially Custom properties are not supported for the Paint Legend
			//	class.
			m_isCustom = false;
		}

		//	This is the property that is intended to change the state of the
		//	m_isCustom flag to assume a value where custom modal properties
		//	will be created for the Paint.
		public bool IsCustomPropertyPage
		{
			set { m_isCustom = value; }
			get { return m_isCustom; }
		}

		public override bool GetPropertiesSupported(ITypeDescriptorContext context)
		{
			return true;
		}

		/// <summary>
		/// The names come from Legend.GetNames, so a subclass decides its own list; value must be a
		/// Legend or the cast throws.
		/// </summary>
		public override PropertyDescriptorCollection GetProperties(ITypeDescriptorContext context, object value, Attribute[] attributes)
		{
			PropertyDescriptorCollection properties = TypeDescriptor.GetProperties(value, attributes);
			int				iCount = properties.Count;
			Legend			legend = (Legend) value;
			string[]		propertiesWanted = legend.GetNames();
			// Sized to the full count; slots for unmatched names remain null.
			PropertyDescriptor[] pd = new PropertyDescriptor[iCount];
		
			int i = 0;
			foreach(string propWanted in propertiesWanted)
			{
				for(int j = 0; j < iCount; j++)
				{
					PropertyDescriptor aProp = properties[j];
					if(aProp.Name == propWanted)
					{
						pd[i++] = aProp;
						break;
					}
				}
			}

			PropertyDescriptorCollection ret =	new PropertyDescriptorCollection(pd);
			return ret;
		}

		/// <summary>
		/// Reports support only while the custom flag is off.
		/// </summary>
		public override bool GetCreateInstanceSupported(ITypeDescriptorContext context)
		{
			if(m_isCustom == false)
				return true;
			else
				return false;
		}

		public override object CreateInstance(ITypeDescriptorContext context, IDictionary propertyValues)
		{
			// Each key must match a name from GetNames; a missing key gives null and the unboxing
			// cast throws.
			object instance = new Legend((bool) propertyValues["Visible"],(Font) propertyValues["Font"], (Color) propertyValues["ForeColor"], 
						(Color) propertyValues["BackColor"], (LegendPlacement) propertyValues["Location"], 
						(LegendSymbol) propertyValues["LegendSymbol"]);			
			return instance;
		}

		public override bool CanConvertTo(ITypeDescriptorContext context, Type destinationType) 
		{
			if (destinationType == typeof(System.ComponentModel.Design.Serialization.InstanceDescriptor))
			{
				return true;
			}
			return base.CanConvertTo(context, destinationType);
		}

		public override object ConvertTo( ITypeDescriptorContext context, System.Globalization.CultureInfo cInfo, object value, Type destinationType ) 
		{
			if (destinationType == typeof(System.ComponentModel.Design.Serialization.InstanceDescriptor) )
			{
				// Must match the six-parameter Legend constructor exactly, or GetConstructor
				// returns null.
				Type[] argumentTypes = {typeof(bool), typeof(Font), 
									   typeof(Color), typeof(Color), typeof(LegendPlacement),
									   typeof(LegendSymbol)};
				ConstructorInfo constructorInfoObj = typeof(Legend).GetConstructor(argumentTypes);
				Legend instance = value as Legend;
				// The values are listed in constructor parameter order.
				object[] arguments = {instance.Visible,
										 instance.Font, 
										 instance.ForeColor,
										 instance.BackColor,
										 instance.Location,
										 instance.LegendSymbol};
			
				return new System.ComponentModel.Design.Serialization.InstanceDescriptor(constructorInfoObj, arguments);
			}
			return base.ConvertTo(context, cInfo, value, destinationType);
		}
	}
}
