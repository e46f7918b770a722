/*
 * Controls how a Grid is edited and stored by the designer. The property grid sees only
 * HorizontalVisible, VerticalVisible and Color, and edits are applied by building a new Grid from
 * those three values. Generated code recreates the object through the three-argument Grid
 * constructor. Visible takes part in none of these paths, so every Grid rebuilt here has Visible
 * set to true by that constructor.
 */
using System;
using System.Collections;
using System.Reflection;
using System.ComponentModel;
using System.Drawing;

namespace Dratalin.GI
{		
	/// <summary>
	/// The type converter for the Grid class
	/// </summary>
	public class GridTypeConverter:TypeConverter
	{
		/// <summary>
		/// This method creates the property page fields from a Grid class object
		/// </summary>
		public override PropertyDescriptorCollection GetProperties(ITypeDescriptorContext context, object value, Attribute[] attributes)
		{
			PropertyDescriptorCollection properties = TypeDescriptor.GetProperties(value, attributes);
			int				iCount = properties.Count;
			// This array sets both which properties appear and their order; names not found on the
			// object are skipped.
			string[]		propertiesWanted = {"HorizontalVisible",  "VerticalVisible", "Color"};
	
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
				// Must match Grid(bool, bool, Color) exactly, and the values below must come in
				// the same order. Otherwise GetConstructor returns null or the arguments land in
				// the wrong parameters.
				Type[] argumentTypes = {typeof(bool), typeof(bool), typeof(System.Drawing.Color)};
				ConstructorInfo constructorInfoObj = typeof(Grid).GetConstructor(argumentTypes);
				Grid instance = value as Grid;
				object[] arguments = {instance.HorizontalVisible, instance.VerticalVisible, instance.Color};
			
				return new System.ComponentModel.Design.Serialization.InstanceDescriptor(constructorInfoObj, arguments);
			}
			return base.ConvertTo(context, cInfo, value, destinationType);
		}

		public override bool GetPropertiesSupported(ITypeDescriptorContext context)
		{
			return true;
		}

		/// <summary>
		/// Returning true makes the property grid call CreateInstance with the edited values
		/// instead of setting them on the existing Grid.
		/// </summary>
		public override bool GetCreateInstanceSupported(ITypeDescriptorContext context)
		{
			return true;
		}

		public override object CreateInstance(ITypeDescriptorContext context, IDictionary propertyValues)
		{
			// The dictionary keys are the three names GetProperties exposes, so a change to that
			// list must be matched here.
			object instance = new Grid((bool) propertyValues["HorizontalVisible"],(bool)propertyValues["VerticalVisible"], (System.Drawing.Color) propertyValues["Color"]);			
		
			return instance;
		}
	}
}
