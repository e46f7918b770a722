/*
 * Lets the designer expand a Plot in the property grid and write it to generated code as a call to
 * Plot's thirteen-argument constructor. Values edited in the grid are set on the existing Plot,
 * because no CreateInstance is provided here.
 */
using System;
using System.Drawing;
using System.Reflection;
using System.ComponentModel;

namespace Dratalin.GI
{
	public class PlotTypeConverter:TypeConverter
	{	

		public override object ConvertTo( ITypeDescriptorContext context, System.Globalization.CultureInfo cInfo, object value, Type destinationType ) 
		{
			if (destinationType == typeof(System.ComponentModel.Design.Serialization.InstanceDescriptor) )
			{
				// The order must match Plot's constructor parameters, and the arguments below must
				// follow the same order. Swapping two of the doubles or two of the Colors still
				// finds the constructor but stores the wrong values.
				Type[] argumentTypes = {typeof(Color),typeof(bool),typeof(PlotType),
										typeof(string), typeof(int),typeof(Symbol),
										typeof(Image), typeof(double), typeof(double),
										typeof(Color), typeof(Color), typeof(bool), typeof(bool)};
				ConstructorInfo constructorInfoObj = typeof(Plot).GetConstructor(argumentTypes);
				Plot instance = value as Plot;
				object[] arguments = {instance.Color, 
										 instance.Visible,
										 instance.PlotType,
										 instance.Name,
										 instance.YAxisIndex,
										 instance.Symbol,
										 instance.SymbolBitmap,
										 instance.LowAlarmValue,
										 instance.HighAlarmValue,
										 instance.LowAlarmColor,
										 instance.HighAlarmColor,
										 instance.LowAlarmEnable,
										 instance.HighAlarmEnable};
			
				return new System.ComponentModel.Design.Serialization.InstanceDescriptor(constructorInfoObj, arguments);
			}
			return base.ConvertTo(context, cInfo, value, destinationType);
		}

		/// <summary>
		/// Returns every property of the Plot unfiltered, unlike GridTypeConverter, so nothing
		/// needs updating here when Plot gains a property.
		/// </summary>
		public override PropertyDescriptorCollection GetProperties(ITypeDescriptorContext context, object value, Attribute[] attributes)
		{
			PropertyDescriptorCollection properties = TypeDescriptor.GetProperties(value, attributes);
			return properties;
		}

		public override bool CanConvertTo(ITypeDescriptorContext context, Type destinationType) 
		{
			if (destinationType == typeof(System.ComponentModel.Design.Serialization.InstanceDescriptor))
			{
				return true;
			}
			return base.CanConvertTo(context, destinationType);
		}
		
		public override bool GetPropertiesSupported(ITypeDescriptorContext context)
		{
			return true;
		}
	}
}
