/*
 * Base for axis parts: it tells an attached control about changes through a reflected
 * SubComponentChanged call.
 */
using System;
using System.Windows.Forms;
using System.ComponentModel;
using System.Reflection;

namespace Dratalin.GI
{
	public class ViComponent 
	{
		private Control m_controlRef = null;

		public ViComponent()
		{
		}


		[BrowsableAttribute(false)]
		public Control ControlRef
		{
			get
			{ 
				return m_controlRef;
			}
			set 
			{ 
				m_controlRef = value; 				
			}
		}

		public void NotifyControl()
		{
			if (m_controlRef != null)
			{
				Type t = m_controlRef.GetType();
								
				// Looks up a public SubComponentChanged method on the control's runtime type and
				// passes this component's Type; without a control or such a method, nothing
				// happens.
				System.Reflection.MethodInfo mi =  t.GetMethod("SubComponentChanged");
				if (mi != null)
				{
					object[] parameters = new object[]{GetType()};
					mi.Invoke(m_controlRef, parameters);
				}

			}
		}
	}
}
