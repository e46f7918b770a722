/*
 * Holds the range and display mode of an axis scrollbar, plus a type converter that lets a
 * designer edit and serialize it. The range lives in two doubles that are read either as plain
 * numbers or as DateTime ticks, so the numeric and date properties are two views of the same
 * state. The setters keep the minimum below the maximum, and each one ends by calling
 * NotifyControl. The converter exposes only mode, minimum and maximum. It rebuilds instances from
 * those three values and serializes them as a call to the three-argument constructor.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing.Imaging;
using System.Drawing.Drawing2D;
using System.Resources;
using System.Globalization;


namespace Dratalin.GI
{
	public class AxisScrollbarConverter : TypeConverter 
	{
		public override bool GetPropertiesSupported(ITypeDescriptorContext context) 
		{
			return true;
		}

		/// <summary>
		/// Gives a property grid only the three values the converter can rebuild an instance from,
		/// in the fixed order of the names array.
		/// </summary>
		public override PropertyDescriptorCollection GetProperties(ITypeDescriptorContext context, object value, Attribute[] attributes) 
		{
			// Any property not named below is left out. The sorted array is trimmed to the
			// matched properties.
			PropertyDescriptorCollection pdc = TypeDescriptor.GetProperties(value, attributes);
			int count = pdc.Count;
			PropertyDescriptor[] sorted = new PropertyDescriptor[count];

			string[] names = 
			{
				"ScrollMode", 
				"MinValue", 
				"MaxValue"
			};

			int t = 0;
			foreach (string name in names)
			{
				for (int i=0; i < count; i++)
				{
					PropertyDescriptor p = pdc[i];
					if (p.Name == name)
					{
						sorted[t++] = p;
						break;
					}
				}
			}

			Array.Resize(ref sorted, t);
			PropertyDescriptorCollection newPDC = new PropertyDescriptorCollection(sorted);

			return newPDC; 
		}

		public override bool GetCreateInstanceSupported(ITypeDescriptorContext context) 
		{
			return true;
		}

		/// <summary>
		/// Rebuilds a scrollbar from the three edited values. Each key must be present and hold a
		/// ScrollMode or double, because the casts unbox directly.
		/// </summary>
		public override object CreateInstance(ITypeDescriptorContext context, IDictionary propertyValues) 
		{
			AxisScrollbar scroller = new AxisScrollbar(
				(ScrollMode)propertyValues["ScrollMode"], 
				(double)propertyValues["MinValue"],
				(double)propertyValues["MaxValue"]);

			return scroller;
		}
		public override bool CanConvertTo(ITypeDescriptorContext context, Type destinationType) 
		{
			if (destinationType == typeof(System.ComponentModel.Design.Serialization.InstanceDescriptor)) 
			{
				return true;
			}
			return base.CanConvertTo(context, destinationType);
		}
		/// <summary>
		/// For designer code serialization, describes the object as a call to the (ScrollMode,
		/// double, double) constructor with its current mode and bounds, so generated code
		/// recreates it in one expression.
		/// </summary>
		public override object ConvertTo(ITypeDescriptorContext context, CultureInfo cInfo, object value, Type destinationType) 
		{
			if (destinationType == typeof(System.ComponentModel.Design.Serialization.InstanceDescriptor)) 
			{
				Type[] types =  
				{
					typeof(ScrollMode),
					typeof(double),
					typeof(double)
				};

				System.Reflection.ConstructorInfo constructor = typeof(AxisScrollbar).GetConstructor(types);

				AxisScrollbar scroller = value as AxisScrollbar;

				object[] initializer =
				{
					scroller.ScrollMode,
					scroller.MinValue,
					scroller.MaxValue
				};

				return new System.ComponentModel.Design.Serialization.InstanceDescriptor(constructor, initializer);
			}
			return base.ConvertTo(context, cInfo, value, destinationType);
		}
	}

	[TypeConverter(typeof(Dratalin.GI.AxisScrollbarConverter))]
	public class AxisScrollbar : ViComponent
	{
		/// <summary>
		/// Shared by the numeric and date properties: read either as a plain number or as DateTime
		/// ticks.
		/// </summary>
		protected double		m_minValue		= 0;
		protected double		m_maxValue		= 10;
		protected ScrollMode	m_ScrollMode	= ScrollMode.Show;


		public AxisScrollbar()
		{
		}

		public AxisScrollbar(ScrollMode mode, double min, double max)
		{
			m_ScrollMode	= mode;
			m_minValue		= min;
			m_maxValue		= max;
		}


		[Description("The minimum value for the scrollbar")]
		public virtual double MinValue
		{
			get
			{
				return m_minValue;
			}
			set
			{
				// Keeps the minimum below the maximum: with max 10, setting 12 stores 9.
				if (value < m_maxValue)
					m_minValue = value;
				else
					m_minValue = m_maxValue-1;

				NotifyControl();
			}
		}

		[Description("The minimum date/time value for the scrollbar")]
		[Browsable(false)]
		public virtual DateTime MinDateValue
		{
			get
			{
				try
				{
					// Reads the stored number as ticks. A value outside DateTime's range throws,
					// and the catch returns the current time instead. Dates before the fixed floor
					// are raised to it, so the default 0 shows as the floor date.
					DateTime dt = new DateTime((long)m_minValue);
					DateTime tempDate=new DateTime(2000,1,1,0,0,0);
					if(dt<tempDate)
					{
						dt=tempDate;
					}
					return dt;
				}
				catch
				{
					return DateTime.Now;
				}
			}
			set
			{
				long ticks = value.Ticks;
				if (ticks < m_maxValue)
					m_minValue = ticks;
				else
					m_minValue = m_maxValue-1;

				NotifyControl();
			}
		}

		[Description("The maximum value for the scrollbar")]
		public virtual double MaxValue
		{
			get
			{
				return m_maxValue;
			}
			set
			{
				// Mirror of MinValue: with min 3, setting 2 stores 4.
				if (value > m_minValue)
					m_maxValue = value;
				else
					m_maxValue = m_minValue+1;

				NotifyControl();

			}
		}

		[Description("The maximum date/time value for the scrollbar")]
		[Browsable(false)]
		public virtual DateTime MaxDateValue
		{
			get
			{
				try
				{
					DateTime dt = new DateTime((long)m_maxValue);
					DateTime tempDate=new DateTime(2000,1,1,0,0,0);
					if(dt<tempDate)
					{
						dt=tempDate;
					}
					return dt;
				}
				catch
				{
					return DateTime.Now;
				}
			}
			set
			{
				long ticks = value.Ticks;
				if (ticks > m_minValue)
					m_maxValue = ticks;
				else
					m_maxValue = m_minValue+1;

				NotifyControl();
			}
		}

		[DefaultValue(typeof(Dratalin.GI.ScrollMode), "Hide")]
		[Category("Appearance")]
		[Description("Axis scrolling mode")]
		public ScrollMode ScrollMode
		{
			get
			{
				return m_ScrollMode;
			}
			set
			{
				m_ScrollMode = value;
				NotifyControl();
			}
		}


	}
}
